' Stand-in for Excel and WScript.Shell as CreateObject finds them (ProgId): a workbook with one
' sheet whose cells are set as Excel sets them (numbers as numbers, a leading apostrophe keeps
' text), saved as a real .xlsx through MiniExcel; and the shell's special folders, where
' "mydocuments" is USERPROFILE\My Documents.
Imports System.Runtime.InteropServices
Imports MiniExcelLibs

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean = True
        Public DisplayAlerts As Boolean = True
        Public ReadOnly Workbooks As New Workbooks

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly oSheet As New Worksheet

        Public ReadOnly Property Sheets(ByVal sName As String) As Worksheet
            Get
                Return oSheet
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Public Name As String = "Sheet1"
        Private ReadOnly dtCells As New DataTable

        Public WriteOnly Property Cells(ByVal iRow As Integer, ByVal sColumn As String) As Object
            Set(ByVal oValue As Object)
                If TypeOf oValue Is String AndAlso Left(oValue, 1) = "'" Then
                    oValue = Mid(oValue, 2)
                ElseIf IsNumeric(oValue) Then
                    oValue = CDbl(oValue)
                End If
                Do While dtCells.Columns.Count < Asc(UCase(sColumn)) - Asc("A") + 1
                    dtCells.Columns.Add(Chr(Asc("A") + dtCells.Columns.Count), GetType(Object))
                Loop
                Do While dtCells.Rows.Count < iRow
                    dtCells.Rows.Add()
                Loop
                dtCells.Rows(iRow - 1)(UCase(sColumn)) = oValue
            End Set
        End Property

        Public Sub SaveAs(ByVal sFile As String)
            MiniExcel.SaveAs(sFile, dtCells, printHeader:=False, sheetName:=Name, overwriteFile:=True)
        End Sub
    End Class

End Namespace

Namespace WScript

    <ProgId("WScript.Shell")>
    Public Class Shell
        Public ReadOnly SpecialFolders As New SpecialFolders
    End Class

    Public Class SpecialFolders
        Default Public ReadOnly Property Item(ByVal sFolder As String) As String
            Get
                Return Environ("USERPROFILE") & "\My Documents"
            End Get
        End Property
    End Class

End Namespace
