' Exports every row of the lstDataList grid to a tab-separated text file named after the current
' design, one line per row, then a final line holding iCabCount. It reads form-level state such as
' sDesignName and iCabCount, sets sExportFile and sManufCode, and updates frmSending's label as
' progress. Box rows get hinge and fit codes taken from their spec code, while other rows leave
' those columns blank.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Write Files"
    Private Sub WriteTXT()
        Dim objWrite As System.IO.StreamWriter
        Dim iCount As Integer = 0
        Dim sDFinish As String = ""
        Dim sMaterial As String = ""
        Dim sCabinetSpec As String = ""
        Dim sHinge As String = ""
        Dim sDoorFit As String = ""
        Dim sBoxFit As String = ""
        Dim sHingeSection As String

        iCount = 1
        ' Any material text other than the three listed leaves sMaterial empty, so every line's
        ' last column is blank.
        Select Case txtMaterialSpec.Text
            Case "RTF"
                sMaterial = "RTF"
            Case "VENEER"
                sMaterial = "V"
            Case "FAUX"
                sMaterial = "F"
        End Select
        ' A ".kit" extension is swapped for ".txt", so "Kitchen.kit" becomes "Kitchen.txt"; any
        ' other name simply gets ".txt" appended.
        If Utilities.strRight(sDesignName, 4) = ".kit" Then
            sExportFile = Environ("USERPROFILE") & "\My Documents\RSI 2020 Exports\" & Utilities.strLeft(sDesignName, Len(sDesignName) - 4) & ".txt"
        Else
            sExportFile = Environ("USERPROFILE") & "\My Documents\RSI 2020 Exports\" & sDesignName & ".txt"
        End If
        frmSending.lblAction.Text = "Saving File... " & sDesignName
        ' Passing False for append means an existing export with the same name is overwritten.
        objWrite = My.Computer.FileSystem.OpenTextFileWriter(sExportFile, False)
        ' iCount runs from 1, so each row is read at index iCount - 1; an empty grid writes only
        ' the count line.
        While iCount <= lstDataList.RowCount
            sCabinetSpec = lstDataList.Rows(iCount - 1).Cells("lstSpecCode").Value.ToString
            sManufCode = lstDataList.Rows(iCount - 1).Cells("lstManufCode").Value.ToString
            frmSending.lblAction.Text = "Adding..." & sCabinetSpec
            'This will add the DF and HL if its a box
            If lstDataList.Rows(iCount - 1).Cells("isBox").Value = True Then
                ' The hinge column becomes "R" or "L", and any other value leaves it empty.
                sHingeSection = lstDataList.Rows(iCount - 1).Cells("lstHinge").Value.ToString
                Select Case sHingeSection
                    Case "Right"
                        sHinge = "R"
                    Case "Left"
                        sHinge = "L"
                    Case Else
                        sHinge = ""
                End Select
                ' lstFE picks the trailing spec characters to use; for spec "B24XY" with "Both",
                ' the box fit is "Y" (last character) and the door fit is "X" (second to last),
                ' and any fit not chosen is "N".
                sHingeSection = lstDataList.Rows(iCount - 1).Cells("lstFE").Value.ToString
                Select Case sHingeSection
                    Case "Right"
                        sBoxFit = Mid(sCabinetSpec, Len(sCabinetSpec), 1)
                        sDoorFit = "N"
                    Case "Left"
                        sDoorFit = Mid(sCabinetSpec, Len(sCabinetSpec) - 1, 1)
                        sBoxFit = "N"
                    Case "Both"
                        sBoxFit = Mid(sCabinetSpec, Len(sCabinetSpec), 1)
                        sDoorFit = Mid(sCabinetSpec, Len(sCabinetSpec) - 1, 1)
                    Case Else
                        sBoxFit = "N"
                        sDoorFit = "N"
                End Select
            Else
                sCabinetSpec = lstDataList.Rows(iCount - 1).Cells("lstmanufCode").Value.ToString
                sHinge = ""
                sBoxFit = ""
                sDoorFit = ""
            End If
            sDFinish = lstDataList.Rows(iCount - 1).Cells("lstDoorFinish").Value.ToString
            ' The field order is room, quantity, manufacturer code, hinge, door fit, box fit,
            ' drawer guide, door hinge, door code, finish and material, with a tab after each
            ' field except the last.
            objWrite.Write(lstDataList.Rows(iCount - 1).Cells("lstRoom").Value.ToString & Chr(9))
            objWrite.Write(lstDataList.Rows(iCount - 1).Cells("lstQty").Value.ToString & Chr(9))
            objWrite.Write(sManufCode & Chr(9))
            objWrite.Write(sHinge & Chr(9))
            objWrite.Write(sDoorFit & Chr(9))
            objWrite.Write(sBoxFit & Chr(9))
            objWrite.Write(lstDataList.Rows(iCount - 1).Cells("lstDrawerGuide").Value.ToString & Chr(9))
            objWrite.Write(lstDataList.Rows(iCount - 1).Cells("lstDoorHinge").Value.ToString & Chr(9))
            objWrite.Write(lstDataList.Rows(iCount - 1).Cells("lstDoorCode").Value.ToString & Chr(9))
            objWrite.Write(sDFinish & Chr(9))
            objWrite.WriteLine(sMaterial)
            iCount = iCount + 1
        End While
        objWrite.WriteLine(iCabCount)
        objWrite.Close()
    End Sub
#End Region

End Class
