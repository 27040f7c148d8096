' Validates the customer fields, writes every row of the order grid to an export file, emails that
' file with an order summary, and then deletes it. The shared flag bExcel chooses the format: a
' hidden Excel workbook driven through late-bound COM, or a tab-separated text file. Both branches
' produce the same eleven columns per row and a trailing box count, and both leave the file path
' in the shared field sExportFile for the mail step. The frmSending window reports progress while
' the main form is disabled. The main form is re-enabled only after the user dismisses that
' window.
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole export, send and cleanup run on the UI thread inside this handler, so the window
    ''' only repaints through the DoEvents loop at the end.
    ''' </summary>
    Private Sub btnSend_Click(sender As System.Object, e As System.EventArgs) Handles btnSend.Click
        Dim sCabinetSpec As String = ""
        Dim sHingeSide As String
        Dim sFESide As String
        Dim sLeftFE As String
        Dim sRightFE As String
        Dim sDFinish As String = ""
        Dim iRun As Integer
        Dim sMatSpec As String = ""


        ' iRun is 1-based because worksheet rows start at 1. Grid rows are read as iRun - 1, so
        ' sheet row 1 holds grid row 0.
        iRun = 1

        sHingeSide = ""
        sFESide = ""
        sLeftFE = ""
        sRightFE = ""

        ' Or evaluates all three tests, and all three boxes are highlighted when any one is empty.
        ' Nothing is exported or sent in that case, so the user can correct the fields and click
        ' again.
        If txtAccountNum.Text = "" Or txtAccountName.Text = "" Or txtEmail.Text = "" Then
            txtAccountNum.BackColor = Color.FromArgb(255, 250, 150)
            txtAccountName.BackColor = Color.FromArgb(255, 250, 150)
            txtEmail.BackColor = Color.FromArgb(255, 250, 150)
            MsgBox("Highlighted fields must be entered to submit this order.", , "Message")
        Else
            ' A successful check resets the highlight left by an earlier failed attempt.
            txtAccountNum.BackColor = Color.FromArgb(255, 255, 255)
            txtAccountName.BackColor = Color.FromArgb(255, 255, 255)
            txtEmail.BackColor = Color.FromArgb(255, 255, 255)


            ' The main form is disabled so a second click can't start another send while this one
            ' runs. The OK button stays hidden until the result is known.
            frmSending.btnOK.Visible = False
            Enabled = False
            frmSending.Show()
            frmSending.lblSending.Text = "Sending " & sDesignName


            If bExcel = True Then
                frmSending.lblAction.Text = "Creating Excel file..."

                ' These variables are declared as Object, so every Excel call is bound at run
                ' time. CreateObject therefore needs Excel installed on the machine.
                Dim xlApp As Object
                Dim xlWb As Object
                Dim xlSheet As Object

                'Set the excel export Bojangles!!!
                xlApp = CreateObject("Excel.Application")
                xlWb = xlApp.Workbooks.Add
                ' This relies on the new workbook having a sheet named "sheet1".
                xlSheet = xlWb.Sheets("sheet1")
                xlSheet.Name = "2020 Export"
                xlApp.Visible = False


                ' TH is exported as RTF. Any text not listed leaves sMatSpec at its initial empty
                ' string, so column K is blank. The text branch repeats this mapping and must be
                ' kept in step with it.
                Select Case txtMaterialSpec.Text
                    Case "RTF"
                        sMatSpec = "RTF"
                    Case "TH"
                        sMatSpec = "RTF"
                    Case "VENEER - (V)"
                        sMatSpec = "V"
                    Case "FAUX - (F)"
                        sMatSpec = "F"
                End Select


                Do Until iRun > lstDataList.RowCount


                    ' ToString is called on each cell value read here, so every referenced cell
                    ' needs a value.
                    sCabinetSpec = lstDataList.Rows(iRun - 1).Cells("lstSpecCode").Value.ToString
                    ' sManufCode is a shared field rather than a local, and its value is what
                    ' fills column C.
                    sManufCode = lstDataList.Rows(iRun - 1).Cells("lstManufCode").Value.ToString


                    frmSending.lblAction.Text = "Adding..." & sCabinetSpec
                    ' Hinge and finished-end letters are only worked out for box rows.
                    If lstDataList.Rows(iRun - 1).Cells("isBox").Value = True Then
                        Select Case lstDataList.Rows(iRun - 1).Cells("lstHinge").Value.ToString
                            Case "Right"
                                sHingeSide = "R"
                            Case "Left"
                                sHingeSide = "L"
                            Case Else
                                sHingeSide = ""
                        End Select

                        Select Case lstDataList.Rows(iRun - 1).Cells("lstFE").Value.ToString
                            Case "Right"
                                ' The finished-end letters come from the end of the spec code: the
                                ' last character for the right end, the one before it for the
                                ' left. For "ABCD", right is "D" and left is "C". Mid needs a
                                ' start of at least 1, so "Right" needs one character and "Left"
                                ' or "Both" need two.
                                sRightFE = Mid(sCabinetSpec, Len(sCabinetSpec), 1)
                                sLeftFE = "N"
                            Case "Left"
                                sLeftFE = Mid(sCabinetSpec, (Len(sCabinetSpec) - 1), 1)
                                sRightFE = "N"
                            Case "Both"
                                sRightFE = Mid(sCabinetSpec, Len(sCabinetSpec), 1)
                                sLeftFE = Mid(sCabinetSpec, (Len(sCabinetSpec) - 1), 1)
                            ' Any other finished-end value, including an empty one, marks both
                            ' ends "N".
                            Case Else
                                sRightFE = "N"
                                sLeftFE = "N"
                        End Select
                    Else
                        sCabinetSpec = lstDataList.Rows(iRun - 1).Cells("lstmanufCode").Value.ToString
                        ' These variables live across loop passes. Clearing them stops a non-box
                        ' row from inheriting the previous box row's hinge and end letters.
                        sHingeSide = ""
                        sRightFE = ""
                        sLeftFE = ""
                    End If

                    sDFinish = lstDataList.Rows(iRun - 1).Cells("lstDoorFinish").Value.ToString
                    ' The leading apostrophe makes Excel store a numeric finish code as text. For
                    ' example, "007" stays "007" instead of becoming 7. The text export writes the
                    ' code unchanged.
                    If IsNumeric(sDFinish) = True Then
                        sDFinish = "'" & sDFinish
                    End If
                    ' Columns A to K follow the same field order as the tab-separated line in the
                    ' text branch.
                    xlSheet.Cells(iRun, "A") = lstDataList.Rows(iRun - 1).Cells("lstRoom").Value.ToString
                    xlSheet.Cells(iRun, "B") = lstDataList.Rows(iRun - 1).Cells("lstQty").Value.ToString

                    xlSheet.Cells(iRun, "C") = sManufCode

                    xlSheet.Cells(iRun, "D") = sHingeSide
                    xlSheet.Cells(iRun, "E") = sLeftFE
                    xlSheet.Cells(iRun, "F") = sRightFE
                    xlSheet.Cells(iRun, "G") = lstDataList.Rows(iRun - 1).Cells("lstDrawerGuide").Value.ToString
                    xlSheet.Cells(iRun, "H") = lstDataList.Rows(iRun - 1).Cells("lstDoorHinge").Value.ToString
                    xlSheet.Cells(iRun, "I") = lstDataList.Rows(iRun - 1).Cells("lstDoorName").Value.ToString
                    xlSheet.Cells(iRun, "J") = sDFinish
                    xlSheet.Cells(iRun, "K") = sMatSpec

                    iRun = iRun + 1
                Loop

                xlSheet.Cells(iRun, "A") = iCabCount

                ' A name ending in ".kit" has that extension replaced. "Smith.kit" becomes
                ' "Smith.xlsx", while "Smith" becomes "Smith.xlsx" by appending.
                If Utilities.strRight(sDesignName, 4) = ".kit" Then
                    sExportFile = sDataPath & "\" & Utilities.strLeft(sDesignName, (Len(sDesignName) - 4)) & ".xlsx"

                Else
                    sExportFile = sDataPath & "\" & sDesignName & ".xlsx"
                End If

                frmSending.lblAction.Text = "Saving File... \" & sDesignName
                ' With alerts off, SaveAs overwrites an existing file of the same name instead of
                ' showing a prompt that the hidden Excel window would leave unanswered.
                xlApp.DisplayAlerts = False
                xlSheet.SaveAs(sExportFile)
                xlWb.Close()
                ' Quit ends the Excel instance started by CreateObject, after the workbook has
                ' been saved and closed.
                xlApp.Quit()


            Else
                'if we are doing a normal text file...
                frmSending.lblAction.Text = "Creating Text file..."
                Dim swMatExport As IO.StreamWriter


                Select Case txtMaterialSpec.Text
                    Case "RTF"
                        sMatSpec = "RTF"
                    Case "TH"
                        sMatSpec = "RTF"
                    Case "VENEER - (V)"
                        sMatSpec = "V"
                    Case "FAUX - (F)"
                        sMatSpec = "F"
                End Select


                If Utilities.strRight(sDesignName, 4) = ".kit" Then
                    ' The text export goes under the user's profile folder rather than sDataPath.
                    ' The same ".kit" replacement applies, for example "Smith.kit" becomes
                    ' "Smith.txt".
                    sExportFile = Environ("USERPROFILE") & "\My Documents\Dealer 2020 Exports\" & Utilities.strLeft(sDesignName, (Len(sDesignName) - 4)) & ".txt"
                Else
                    sExportFile = Environ("USERPROFILE") & "\My Documents\Dealer 2020 Exports\" & sDesignName & ".txt"
                End If

                frmSending.lblAction.Text = "Saving File... " & sDesignName

                ' False opens the file for overwrite, so a leftover file from an earlier run is
                ' replaced rather than appended to.
                swMatExport = My.Computer.FileSystem.OpenTextFileWriter(sExportFile, False)


                'add body data
                Do Until iRun > lstDataList.RowCount
                    ' Each pass writes one line of eleven fields, with ten tabs between them and
                    ' the material spec ending the line.
                    sCabinetSpec = lstDataList.Rows(iRun - 1).Cells("lstSpecCode").Value.ToString
                    sManufCode = lstDataList.Rows(iRun - 1).Cells("lstManufCode").Value.ToString

                    frmSending.lblAction.Text = "Adding..." & sCabinetSpec

                    If lstDataList.Rows(iRun - 1).Cells("isBox").Value = True Then
                        Select Case lstDataList.Rows(iRun - 1).Cells("lstHinge").Value.ToString
                            Case "Right"
                                sHingeSide = "R"
                            Case "Left"
                                sHingeSide = "L"
                            Case Else
                                sHingeSide = ""
                        End Select

                        Select Case lstDataList.Rows(iRun - 1).Cells("lstFE").Value.ToString
                            Case "Right"
                                sRightFE = Mid(sCabinetSpec, Len(sCabinetSpec), 1)
                                sLeftFE = "N"
                            Case "Left"
                                sLeftFE = Mid(sCabinetSpec, (Len(sCabinetSpec) - 1), 1)
                                sRightFE = "N"
                            Case "Both"
                                sRightFE = Mid(sCabinetSpec, Len(sCabinetSpec), 1)
                                sLeftFE = Mid(sCabinetSpec, (Len(sCabinetSpec) - 1), 1)
                            Case Else
                                sRightFE = "N"
                                sLeftFE = "N"
                        End Select
                    Else
                        'I think we are going to leave the size as is for drawer fronts, it's the only way to tell them
                        sCabinetSpec = lstDataList.Rows(iRun - 1).Cells("lstmanufCode").Value.ToString
                        sHingeSide = ""
                        sRightFE = ""
                        sLeftFE = ""

                    End If

                    ' Unlike the Excel branch, no apostrophe is added, because plain text keeps
                    ' leading zeros as they are.
                    sDFinish = lstDataList.Rows(iRun - 1).Cells("lstDoorFinish").Value.ToString

                    swMatExport.Write(lstDataList.Rows(iRun - 1).Cells("lstRoom").Value.ToString & vbTab)
                    swMatExport.Write(lstDataList.Rows(iRun - 1).Cells("lstQty").Value.ToString & vbTab)
                    swMatExport.Write(sManufCode & vbTab)
                    swMatExport.Write(sHingeSide & vbTab)
                    swMatExport.Write(sLeftFE & vbTab)
                    swMatExport.Write(sRightFE & vbTab)

                    swMatExport.Write(lstDataList.Rows(iRun - 1).Cells("lstDrawerGuide").Value.ToString & vbTab)
                    swMatExport.Write(lstDataList.Rows(iRun - 1).Cells("lstDoorHinge").Value.ToString & vbTab)
                    swMatExport.Write(lstDataList.Rows(iRun - 1).Cells("lstDoorName").Value.ToString & vbTab)
                    swMatExport.Write(sDFinish & vbTab)
                    swMatExport.WriteLine(sMatSpec)


                    iRun = iRun + 1
                Loop


                ' The box count is written as a last line of its own. The writer is closed right
                ' after, so the file is complete and released before it is attached.
                swMatExport.WriteLine(iCabCount)

                'close the export file
                swMatExport.Close()

            End If


            'start sending
            frmSending.lblAction.Text = "Connecting to email server..."

            ' Both export branches leave the path in sExportFile, which the attachment below
            ' reads.
            Dim sBodyText As String
            Dim SMTPServer As SmtpClient
            Dim newMail As MailMessage
            Dim attachLoc As Attachment
            Dim sStatusText As String

            ' A second door, slide or hinge is appended with " & " only when it is entered. For
            ' example, "Oak" and "Maple" give "Oak & Maple", and "Oak" alone stays "Oak". The
            ' express line is prefixed only when the box is checked.
            sBodyText = IIf(chkExpress.CheckState = CheckState.Checked, "EXPRESS RESPONSE REQUESTED" & vbCrLf & vbCrLf, "") & "Order Details:" & vbCrLf & vbCrLf & _
                "Total List    $ : " & curSubTotal.Text & vbCrLf & _
                "Less Discount $ : " & curDiscount.Text & " (" & txtFactor.Text & ")" & vbCrLf & _
                "Freight       $ : " & curFreight.Text & vbCrLf & _
                "Net Price     $ : " & curTotal.Text & vbCrLf & vbCrLf & _
                "PO Number #     : " & txtPONum.Text & vbCrLf & _
                "Account #       : " & txtAccountNum.Text & vbCrLf & _
                "Account Name    : " & txtAccountName.Text & vbCrLf & _
                "Ship To         : " & txtShipTo.Text & vbCrLf & _
                "Builder/Customer: " & txtBuilder.Text & vbCrLf & _
                "Project #       : " & txtProjectNum.Text & vbCrLf & _
                "Sales Person    : " & txtSalesPerson.Text & vbCrLf & _
                "Email Address   : " & txtEmail.Text & vbCrLf & _
                "Project         : " & txtProject.Text & "    Lot: " & txtLot.Text & vbCrLf & vbCrLf & _
                "Base Door Spec  : " & IIf(chkBaseDoorSpec.CheckState = CheckState.Checked, "YES", "NO") & vbCrLf & _
                "Door Details    : " & txtDoor1Name.Text & IIf(txtDoor2Name.Text = "", "", " & " & txtDoor2Name.Text) & vbCrLf & _
                "Drawer Slide    : " & txtDrawer1Guide.Text & IIf(txtDrawer2Guide.Text = "", "", " & " & txtDrawer2Guide.Text) & vbCrLf & _
                "Door Hinge      : " & txtDoor1Hinge.Text & IIf(txtDoor2Hinge.Text = "", "", " & " & txtDoor2Hinge.Text) & vbCrLf & _
                "Door Count      : " & iDoorCount & vbTab & vbTab & "Weight      : " & iWeight & vbCrLf & _
                "Drawer Count    : " & iDrawerCount & vbTab & vbTab & "Cube Total  : " & iCubeTotal & vbCrLf & _
                "Rollout Count   : " & iRolloutCount & vbTab & vbTab & "Lineal Feet : " & iLFTotal & vbCrLf & _
                "Knob Count      : " & iPullCount & vbTab & vbTab & "PC Total    : " & iPieceCredits & vbCrLf & _
                "Hinge Count     : " & iHingeCount & vbTab & vbTab & "SIT Total   : " & iSITTotal & vbCrLf & _
                "Box Count       : " & iCabCount & vbTab & vbTab & "FSF Total   : " & iFSFTotal & vbCrLf & vbCrLf & _
                "(2020 Version 10)"


            ' Port 587 together with EnableSsl means the connection is upgraded to TLS after
            ' connecting.
            SMTPServer = New SmtpClient("mail.sender.example", 587)
            newMail = New MailMessage("orders@sender.example", "customerservice@orders.example", "20-20 Order (V10), PO#: " & txtPONum.Text, sBodyText)
            ' The attachment opens the export file, so the file can't be deleted until the message
            ' is disposed.
            attachLoc = New Attachment(sExportFile)
            sStatusText = ""

            ' This is set before Credentials because changing UseDefaultCredentials replaces
            ' whatever credentials are already assigned.
            SMTPServer.UseDefaultCredentials = False
            ' The account's password is a setting of ValleVik.exe.config (SmtpPassword), and the
            ' login and the order travel over TLS.
            SMTPServer.Credentials = New System.Net.NetworkCredential("orders@sender.example", System.Configuration.ConfigurationManager.AppSettings("SmtpPassword"))
            SMTPServer.EnableSsl = True
            newMail.Attachments.Add(attachLoc)

            ' An express order is sent with high priority, matching the express line at the top of
            ' the body.
            newMail.Priority = IIf(chkExpress.CheckState = CheckState.Checked, MailPriority.High, MailPriority.Normal)
            ' Only the send itself is guarded. Errors while building the file or the message are
            ' not caught here.
            Try

                frmSending.lblAction.Text = "Sending file..."
                SMTPServer.Send(newMail)

                sStatusText = "The file send successfully." & vbCrLf & "A confirmation email will be sent to : " & txtEmail.Text
            Catch ex As Exception
                ' The full exception text, including the stack, is shown so the user can pass it
                ' on. The status line then tells them the order did not go out.
                MsgBox("Error sending order." & vbCrLf & vbCrLf & "[Message]: " & ex.ToString)
                sStatusText = "The file was NOT sent, please contact IXRORIO for information on how to get your order submitted."
            End Try


            ' Cleanup runs after both success and failure, so a failed send also leaves no local
            ' copy of the export.
            frmSending.lblAction.Text = "Cleaning up..."
            ' Disposing the message also disposes its attachment, which releases the file handle
            ' that would otherwise block the delete below.
            newMail.Dispose()
            SMTPServer.Dispose()
            IO.File.Delete(sExportFile)
            frmSending.lblAction.Text = sStatusText


            ' OK appears only now, so the user can't dismiss the window before the outcome is
            ' shown.
            frmSending.btnOK.Visible = True

            'focus on window
            ' The wait ends on OK or when the window is closed another way, and sleeps between
            ' message checks instead of spinning.
            Do Until frmSending.DialogResult = Windows.Forms.DialogResult.OK Or Not frmSending.Visible
                Application.DoEvents()
                ' Each pass pulls focus back to OK, so the result stays in front of the user.
                If frmSending.Focused = False Then
                    frmSending.btnOK.Focus()
                End If
                Threading.Thread.Sleep(10)
            Loop

            ' The sending window is hidden rather than closed, so it can be shown again on the
            ' next send.
            frmSending.Hide()
            ' Re-enabling reverses the lock set before the export began, and Focus returns the
            ' user to the order form.
            Enabled = True
            Focus()

        End If

    End Sub

End Class
