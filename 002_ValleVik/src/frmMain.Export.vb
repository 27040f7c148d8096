' Exports the rows of the lstDataList grid to either an Excel workbook, driven through late-bound
' COM automation, or a tab-delimited text file. Both routines first turn the material spec text
' into one material code, then walk the grid in order. For rows flagged isBox they derive hinge
' and finished-end letters; for other rows they leave those fields blank. Each grid row is written
' as the same eleven fields in the same order, and a final line holds iCabCount. The target path
' goes into the shared sExportFile field, and progress text goes to frmSending's label.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Imports API2020
Imports APIManaged


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '##########################################################
    '###### Private Vars ####################################
    '##########################################################

    '##########################################################
    '###### Private Subs ######################################
    '##########################################################

    ' Write the XLSX file
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        ' Passing True makes the user pick the target file; with False, WriteXLS saves straight
        ' into the exports folder under My Documents without a dialog.
        WriteXLS(True)

    End Sub

    Private Sub WriteXLS(ByVal bAsk As Boolean)

        Dim StrMaterialSpec As String
        Dim sSaveFile As String = ""
        Dim bSaveCancel As Boolean = False
        ' Declared without types, so Excel is reached through late binding, and no Excel interop
        ' reference is needed at compile time.
        Dim oExcel, oBook, oSheet

        If bAsk = True Then
            Dim dlg As New SaveFileDialog
            dlg.Filter = "Excel Spreadsheet|*.xlsx"
            dlg.Title = "Save as"
            dlg.InitialDirectory = sFilePath
            ' The suggested name swaps ".kit" for ".xlsx", so "Kitchen1.kit" is offered as
            ' "Kitchen1.xlsx"; names without ".kit" are offered unchanged.
            dlg.FileName = Replace(sDesignName, ".kit", ".xlsx")

            If dlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                bSaveCancel = True
            Else
                ' Cut the file name off the chosen path to keep only its folder, e.g.
                ' "C:\Orders\Kitchen1.xlsx" gives "C:\Orders". The folder is remembered as the next
                ' dialog's start folder, and the workbook is saved under the chosen name.
                sSaveFile = dlg.FileName
                sFilePath = StrReverse(dlg.FileName)
                sFilePath = Mid(sFilePath, InStr(sFilePath, IO.Path.DirectorySeparatorChar) + 1, Len(sFilePath))
                sFilePath = StrReverse(sFilePath)
            End If
        End If

        ' On cancel nothing runs: Excel is not started and sExportFile keeps its previous value.
        If bSaveCancel = False Then

            'Initialize Excel and add a workbook
            oExcel = CreateObject("Excel.Application")
            Dim CabMaterial As String = ""
            Dim strDoorStyle As String = ""
            Dim DoorHinge As String = ""
            Dim LeftFE As String = ""
            Dim RightFE As String = ""
            Dim SpecCode As String = ""
            Dim iLine As Integer

            ' iLine is both the 1-based sheet row and one more than the 0-based grid row index, so
            ' the sheet has no header row.
            iLine = 1

            oBook = oExcel.Workbooks.Add
            oSheet = oBook.Sheets("sheet1")
            oSheet.Name = "2020 Export"

            'Excel Object to True to show to user
            oExcel.Visible = False

            StrMaterialSpec = txtMaterialSpec.Text
            ' Both "RTF" and "TH" give "RTF". Any other text leaves CabMaterial empty, and column
            ' K is then blank on every row.
            If StrMaterialSpec = "RTF" Then
                CabMaterial = "RTF"
            ElseIf StrMaterialSpec = "TH" Then
                CabMaterial = "RTF"
            ElseIf StrMaterialSpec = "VENEER - (V)" Then
                CabMaterial = "V"
            ElseIf StrMaterialSpec = "FAUX - (F)" Then
                CabMaterial = "F"
            End If

            Do While iLine <= lstDataList.RowCount
                SpecCode = lstDataList.Rows(iLine - 1).Cells("lstSpecCode").Value.ToString
                ' sManufCode is a form-level field, not a local, so after the loop it still holds
                ' the last row's manufacturer code.
                sManufCode = lstDataList.Rows(iLine - 1).Cells("lstManufCode").Value.ToString
                frmSending.lblAction.Text = "Adding..." & SpecCode

                ' Box rows get hinge and finished-end letters; any other row gets empty strings
                ' for columns D to F.
                If lstDataList.Rows(iLine - 1).Cells("isBox").Value = True Then
                    Dim sHinge As String = lstDataList.Rows(iLine - 1).Cells("lstHinge").Value.ToString

                    If sHinge = "Right" Then
                        DoorHinge = "R"
                    ElseIf sHinge = "Left" Then
                        DoorHinge = "L"
                    Else
                        DoorHinge = ""
                    End If

                    ' The finished-end letters are taken from the tail of the spec code: the last
                    ' character is the right end, the one before it is the left end. For "AB24XY",
                    ' "Right" gives Right=Y and Left=N, while "Both" gives Left=X and Right=Y.
                    ' "Left" and "Both" need a code of at least two characters, because Mid
                    ' rejects a start position below 1.
                    Dim sfE As String = lstDataList.Rows(iLine - 1).Cells("lstFE").Value.ToString

                    If sfE = "Right" Then
                        RightFE = Mid(SpecCode, Len(SpecCode), 1)
                        LeftFE = "N"
                    ElseIf sfE = "Left" Then
                        LeftFE = Mid(SpecCode, Len(SpecCode) - 1, 1)
                        RightFE = "N"
                    ElseIf sfE = "Both" Then
                        RightFE = Mid(SpecCode, Len(SpecCode), 1)
                        LeftFE = Mid(SpecCode, Len(SpecCode) - 1, 1)
                    Else
                        RightFE = "N"
                        LeftFE = "N"
                    End If
                Else
                    SpecCode = lstDataList.Rows(iLine - 1).Cells("lstmanufCode").Value.ToString
                    DoorHinge = ""
                    RightFE = ""
                    LeftFE = ""
                End If
                strDoorStyle = lstDataList.Rows(iLine - 1).Cells("lstDoorFinish").Value.ToString

                ' A leading apostrophe makes Excel store the value as text, so a finish such as
                ' "007" keeps its zeros instead of becoming 7.
                If IsNumeric(strDoorStyle) = True Then
                    strDoorStyle = "'" & strDoorStyle
                End If

                ' Sheet columns A to K: room, quantity, manufacturer code, hinge letter, left end,
                ' right end, drawer guide, door hinge, door name, door finish and material.
                oSheet.Cells(iLine, "A") = lstDataList.Rows(iLine - 1).Cells("lstRoom").Value.ToString
                oSheet.Cells(iLine, "B") = lstDataList.Rows(iLine - 1).Cells("lstQty").Value.ToString
                oSheet.Cells(iLine, "C") = sManufCode
                oSheet.Cells(iLine, "D") = DoorHinge
                oSheet.Cells(iLine, "E") = LeftFE
                oSheet.Cells(iLine, "F") = RightFE

                oSheet.Cells(iLine, "G") = lstDataList.Rows(iLine - 1).Cells("lstDrawerGuide").Value.ToString
                oSheet.Cells(iLine, "H") = lstDataList.Rows(iLine - 1).Cells("lstDoorHinge").Value.ToString
                oSheet.Cells(iLine, "I") = lstDataList.Rows(iLine - 1).Cells("lstDoorName").Value.ToString
                oSheet.Cells(iLine, "J") = strDoorStyle
                oSheet.Cells(iLine, "K") = CabMaterial
                iLine += 1
            Loop

            ' The count lands in column A on the row after the last item; with three grid rows it
            ' goes to A4.
            oSheet.Cells(iLine, "A") = iCabCount

            ' Asks Windows Script Host for the actual My Documents folder, which can differ from a
            ' path built by hand from the profile folder.
            Dim WshShell = CreateObject("WScript.Shell").Specialfolders
            Dim str_mydocs As String
            str_mydocs = WshShell("mydocuments")
            WshShell = Nothing

            ' Asked, the file is the one chosen in the dialog. Otherwise a ".kit" design name has
            ' its extension replaced, e.g. "Kitchen1.kit" becomes "Kitchen1.xlsx", and any other
            ' name has ".xlsx" appended.
            If Utilities.strRight(sDesignName, 4) = ".kit" Then
                If bAsk = True Then
                    sExportFile = sSaveFile
                Else
                    ' Unasked exports expect the exports folder to exist already, because SaveAs
                    ' does not create missing folders.
                    sExportFile = str_mydocs & "\Contoso 2020 Exports\" & Utilities.strLeft(sDesignName, Len(sDesignName) - 4) & ".xlsx"
                End If
            Else
                If bAsk = True Then
                    sExportFile = sSaveFile
                Else
                    sExportFile = str_mydocs & "\Contoso 2020 Exports\" & sDesignName & ".xlsx"
                End If
            End If

            frmSending.lblAction.Text = "Saving File... " & sDesignName

            ' With alerts off, SaveAs silently overwrites an existing file of the same name
            ' instead of prompting.
            oExcel.DisplayAlerts = False
            oSheet.SaveAs(sExportFile)
            ' Closing the book and quitting the application ends the hidden Excel instance started
            ' above; without this it would keep running in the background.
            oBook.Close()
            oExcel.Quit()

        End If

    End Sub

    ' Write text file in tab-delimited format
    Private Sub WriteTXT()
        ' Writes the same eleven fields per row as WriteXLS, separated by tabs. Unlike WriteXLS,
        ' it never asks for a path and never prefixes numeric door finishes.
        Dim write_file As System.IO.StreamWriter
        Dim StrMaterialSpec As String
        Dim CabMaterial As String = ""
        Dim strDoorStyle As String = ""
        Dim DoorHinge As String = ""
        Dim LeftFE As String = ""
        Dim RightFE As String = ""
        Dim SpecCode As String = ""
        Dim iLine As Integer

        iLine = 1

        StrMaterialSpec = txtMaterialSpec.Text
        If StrMaterialSpec = "RTF" Then
            CabMaterial = "RTF"
        ElseIf StrMaterialSpec = "TH" Then
            CabMaterial = "RTF"
        ElseIf StrMaterialSpec = "VENEER - (V)" Then
            CabMaterial = "V"
        ElseIf StrMaterialSpec = "FAUX - (F)" Then
            CabMaterial = "F"
        End If


        If Utilities.strRight(sDesignName, 4) = ".kit" Then
            ' This folder is built from USERPROFILE plus "My Documents", not from the shell's
            ' special folder, so it can differ from the folder WriteXLS uses when unasked.
            sExportFile = Environ("USERPROFILE") & "\My Documents\Contoso 2020 Exports\" & Utilities.strLeft(sDesignName, Len(sDesignName) - 4) & ".txt"
        Else
            sExportFile = Environ("USERPROFILE") & "\My Documents\Contoso 2020 Exports\" & sDesignName & ".txt"
        End If

        frmSending.lblAction.Text = "Saving File... " & sDesignName

        ' The False argument overwrites any existing file rather than appending to it. The writer
        ' stays open until the Close after the loop.
        write_file = My.Computer.FileSystem.OpenTextFileWriter(sExportFile, False)

        Do While iLine <= lstDataList.RowCount
            SpecCode = lstDataList.Rows(iLine - 1).Cells("lstSpecCode").Value.ToString
            sManufCode = lstDataList.Rows(iLine - 1).Cells("lstManufCode").Value.ToString
            frmSending.lblAction.Text = "Adding..." & SpecCode

            ' The hinge and finished-end rules match WriteXLS exactly, so a change to one routine
            ' has to be repeated in the other to keep both outputs the same.
            If lstDataList.Rows(iLine - 1).Cells("isBox").Value = True Then
                Dim sHinge As String = lstDataList.Rows(iLine - 1).Cells("lstHinge").Value.ToString

                If sHinge = "Right" Then
                    DoorHinge = "R"
                ElseIf sHinge = "Left" Then
                    DoorHinge = "L"
                Else
                    DoorHinge = ""
                End If

                Dim sfE As String = lstDataList.Rows(iLine - 1).Cells("lstFE").Value.ToString

                If sfE = "Right" Then
                    RightFE = Mid(SpecCode, Len(SpecCode), 1)
                    LeftFE = "N"
                ElseIf sfE = "Left" Then
                    LeftFE = Mid(SpecCode, Len(SpecCode) - 1, 1)
                    RightFE = "N"
                ElseIf sfE = "Both" Then
                    RightFE = Mid(SpecCode, Len(SpecCode), 1)
                    LeftFE = Mid(SpecCode, Len(SpecCode) - 1, 1)
                Else
                    RightFE = "N"
                    LeftFE = "N"
                End If
            Else
                SpecCode = lstDataList.Rows(iLine - 1).Cells("lstmanufCode").Value.ToString
                DoorHinge = ""
                RightFE = ""
                LeftFE = ""
            End If
            strDoorStyle = lstDataList.Rows(iLine - 1).Cells("lstDoorFinish").Value.ToString


            write_file.Write(lstDataList.Rows(iLine - 1).Cells("lstRoom").Value.ToString & vbTab)
            write_file.Write(lstDataList.Rows(iLine - 1).Cells("lstQty").Value.ToString & vbTab)
            write_file.Write(sManufCode & vbTab)
            write_file.Write(DoorHinge & vbTab)
            write_file.Write(LeftFE & vbTab)
            write_file.Write(RightFE & vbTab)


            write_file.Write(lstDataList.Rows(iLine - 1).Cells("lstDrawerGuide").Value.ToString & vbTab)
            write_file.Write(lstDataList.Rows(iLine - 1).Cells("lstDoorHinge").Value.ToString & vbTab)
            write_file.Write(lstDataList.Rows(iLine - 1).Cells("lstDoorName").Value.ToString & vbTab)
            write_file.Write(strDoorStyle & vbTab)
            ' WriteLine after the material field ends the row, so each grid row becomes exactly
            ' one line.
            write_file.WriteLine(CabMaterial)

            iLine += 1
        Loop

        ' The cabinet count takes a line of its own after the item lines, with no tab-separated
        ' fields.
        write_file.WriteLine(iCabCount)
        write_file.Close()

    End Sub

End Class
