' Sends or exports a cabinet order held in the form's grid and fields. The submit handler checks
' the account number, name and email, then writes the export file through WriteXLS (or WriteTXT
' when bExcel is off). It emails that file as an attachment with a plain-text summary, deletes it
' and waits for the user to dismiss the sending window. WriteXLS drives Excel through late-bound
' automation, writing one sheet row per grid row, and leaves the saved path in sExportFile, the
' shared field that the send step attaches and deletes. The export button calls the same writer
' but asks where to save first.
Imports System.IO

Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

#Region "Submit Button"
   Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click


      ' All three required boxes are highlighted together even when only one is blank, and nothing
      ' is written or sent until every one is filled.
      If txtAccountNum.Text = "" Or txtAccountName.Text = "" Or txtEmail.Text = "" Then
         txtAccountNum.BackColor = Color.FromArgb(255, 250, 150)
         txtAccountName.BackColor = Color.FromArgb(255, 250, 150)
         txtEmail.BackColor = Color.FromArgb(255, 250, 150)
         MsgBox("Highlighted fields must be entered to submit this order.", MsgBoxStyle.OkOnly, "Message")
      Else

         ' Resets the highlight left by an earlier failed attempt.
         txtAccountNum.BackColor = Color.FromArgb(255, 255, 255)
         txtAccountName.BackColor = Color.FromArgb(255, 255, 255)
         txtEmail.BackColor = Color.FromArgb(255, 255, 255)

         ' The OK button stays hidden until sending finishes. Disabling the main form keeps the
         ' user from editing the order while the modeless sending window shows progress.
         frmSending.btnOK.Visible = False
         Me.Enabled = False
         frmSending.Show()
         frmSending.lblSending.Text = "Sending " + sDesignName
         ' write File
         If bExcel = True Then
            frmSending.lblAction.Text = "Creating Excel file..."
            ' Passing False skips the save dialog, so WriteXLS saves under the Documents folder
            ' and sets sExportFile, which the attachment below reads.
            WriteXLS(False)
         Else
            frmSending.lblAction.Text = "Creating Text file..."
            WriteTXT()
         End If

         frmSending.lblAction.Text = "Connecting to email server..."
         ' set up email
         Dim sBody As String
         ' Both branches of IIf are evaluated, but each here is a plain string, so only the chosen
         ' one matters. An express order gets a banner line at the top of the body and high
         ' priority below.
         sBody = IIf(chkExpress.CheckState = CheckState.Checked, "EXPRESS RESPONSE REQUESTED" + vbNewLine + vbNewLine, "") & _
         "Order Details:" & vbNewLine & vbNewLine & _
         "Total List    $ : " & curSubTotal.Text & vbNewLine & _
         "Less Discount $ : " & curDiscount.Text & " (" & txtFactor.Text & ")" & vbNewLine & _
         "Freight       $ : " & curFreight.Text & vbNewLine & _
         "Net Price     $ : " & curTotal.Text & vbNewLine & vbNewLine & _
         "PO Number #     : " & txtPONum.Text & vbNewLine & _
         "Account #       : " & txtAccountNum.Text & vbNewLine & _
         "Account Name    : " & txtAccountName.Text & vbNewLine & _
         "Ship To         : " & txtShipTo.Text & vbNewLine & _
         "Builder/Customer: " & txtBuilder.Text & vbNewLine & _
         "Project #       : " & txtProjectNum.Text & vbNewLine & _
         "Sales Person    : " & txtSalesPerson.Text & vbNewLine & _
         "Email Address   : " & txtEmail.Text & vbNewLine & _
         "Project         : " & txtProject.Text & "    Lot: " & txtLot.Text & vbNewLine & vbNewLine & _
         "Base Door Spec  : " & IIf(chkBaseDoorSpec.CheckState = CheckState.Checked, "YES", "NO") & vbNewLine & _
         "Door Details    : " & txtDoor1Name.Text & IIf(txtDoor2Name.Text = "", "", " & " & txtDoor2Name.Text) & vbNewLine & _
         "Drawer Slide    : " & txtDrawer1Guide.Text & IIf(txtDrawer2Guide.Text = "", "", " & " & txtDrawer2Guide.Text) & vbNewLine & _
         "Door Hinge      : " & txtDoor1Hinge.Text & IIf(txtDoor2Hinge.Text = "", "", " & " & txtDoor2Hinge.Text) & vbNewLine & _
         "Door Count      : " & iDoorCount & vbTab & vbTab & "Weight      : " & iWeight & vbNewLine & _
         "Drawer Count    : " & iDrawerCount & vbTab & vbTab & "Cube Total  : " & iCubeTotal & vbNewLine & _
         "Rollout Count   : " & iRolloutCount & vbTab & vbTab & "Lineal Feet : " & iLFTotal & vbNewLine & _
         "Knob Count      : " & iPullCount & vbTab & vbTab & "PC Total    : " & iPieceCredits & vbNewLine & _
         "Hinge Count     : " & iHingeCount & vbTab & vbTab & "SIT Total   : " & iSITTotal & vbNewLine & _
         "Box Count       : " & iCabCount & vbTab & vbTab & "FSF Total   : " & iFSFTotal & vbNewLine
         Dim smtp As New Net.Mail.SmtpClient("mail.orderdesk.example", 587)
         Dim email As New Net.Mail.MailMessage("orders@orderdesk.example", "customerservice@supplier.example", "20-20 Order (V15), PO#: " + txtPONum.Text, sBody)
         ' The attachment holds the export file open until the message is disposed.
         Dim postedFile As New Net.Mail.Attachment(sExportFile)
         smtp.UseDefaultCredentials = False
         ' The account's password is a setting of ZalriVik.exe.config (SmtpPassword), and the login
         ' and the order travel over TLS.
         smtp.Credentials = New Net.NetworkCredential("orders@orderdesk.example", System.Configuration.ConfigurationManager.AppSettings("SmtpPassword"))
         smtp.EnableSsl = True
         email.Bcc.Add("archive@orderdesk.example")
         email.Attachments.Add(postedFile)
         ' Express orders go out with high priority and all others with normal priority.
         email.Priority = IIf(chkExpress.CheckState = CheckState.Checked, Net.Mail.MailPriority.High, Net.Mail.MailPriority.Normal)
         Dim bSent As Boolean = True

         Try
            frmSending.lblAction.Text = "Sending file..."
            ' A failure is caught so cleanup still runs, and the full exception text is shown to
            ' the user.
            smtp.Send(email)
         Catch ex As Exception
            ' Cleared on failure, so the status text below reports it.
            bSent = False
            MsgBox("Error sending order." + vbNewLine + vbNewLine + _
                   "[Message]: " + ex.ToString)
         End Try

         frmSending.lblAction.Text = "Cleaning up..."
         ' Disposing the message also disposes its attachment and releases the file, which lets
         ' File.Delete succeed.
         email.Dispose()
         smtp.Dispose()
         ' The export is deleted whether or not the send succeeded, so a failed order must be
         ' written again to resend.
         File.Delete(sExportFile)

         If bSent = True Then
            frmSending.lblAction.Text = "The file send successfully." + vbNewLine + _
            "A confirmation email will be sent to : " + txtEmail.Text
         Else
            frmSending.lblAction.Text = "There was an error sending the file."
         End If

         frmSending.btnOK.Visible = True
         ' Pumps messages until OK is pressed or the window is closed another way, sleeping between
         ' checks; the main form stays disabled, so only the sending window takes input meanwhile.
         While frmSending.DialogResult <> Windows.Forms.DialogResult.OK And frmSending.Visible
            Application.DoEvents()
            If Not frmSending.Focused Then
               frmSending.btnOK.Focus()
            End If
            Threading.Thread.Sleep(10)
         End While
         ' The sending window is disposed before the main form is re-enabled, so the next send
         ' opens a fresh instance.
         frmSending.Dispose()
         Me.Enabled = True
         Me.Focus()
      End If
   End Sub

#End Region



#Region "OnLoad Timer routine"
   Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
      ' Each tick raises the ResetReportTimer flag again.
      xObject.clsTTProject.ResetReportTimer = True
   End Sub
#End Region

#Region "Event Export XLS"

   Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
      ' True makes WriteXLS show a save dialog, and the file stays where the user saved it.
      WriteXLS(True)

   End Sub
#End Region



#Region "Writes Excel output file"
   ''' <summary>
   ''' When bAsk is True, a save dialog picks the file and updates sFilePath for the next dialog.
   ''' When it is False, the file goes to a fixed folder under the user's Documents.
   ''' </summary>
   Private Sub WriteXLS(ByVal bAsk As Boolean)
      Dim bCancel As Boolean = False
      Dim sSaveFile As String = ""
      If bAsk = True Then
         Dim dlg As New SaveFileDialog
         dlg.Filter = "Excel Spreadsheet|*.xlsx"
         dlg.Title = "Save as"
         dlg.InitialDirectory = sFilePath
         dlg.FileName = sDesignName + ".xlsx"
         ' Cancelling skips everything below, so Excel is never started and sExportFile keeps its
         ' previous value.
         If dlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            bCancel = True
         Else
            ' Cuts the file name off the chosen path to keep its folder: "C:\Jobs\K1.xlsx" reversed,
            ' cut after the first path separator ("\" on Windows) and reversed back gives "C:\Jobs".
            ' The workbook is saved under the chosen name.
            sSaveFile = dlg.FileName
            sFilePath = StrReverse(dlg.FileName)
            sFilePath = Mid(sFilePath, InStr(sFilePath, IO.Path.DirectorySeparatorChar) + 1, Len(sFilePath))
            sFilePath = StrReverse(sFilePath)
         End If
      End If
      If bCancel = False Then
         ' Late binding through Object means every Excel call is resolved at run time. Excel must
         ' be installed for CreateObject to succeed.
         Dim xlsx As Object : xlsx = CreateObject("Excel.Application")
         Dim sDoorFinish, sMaterial, sCode, sHinge, sDF, sFE As String
         Dim i As Integer
         sDoorFinish = "" : sMaterial = "" : sCode = "" : sHinge = "" : sFE = "" : sDF = ""
         i = 1

         Dim oBook As Object
         oBook = xlsx.Workbooks.Add
         Dim sheet As Object
         sheet = oBook.Sheets("sheet1")
         sheet.Name = "2020 Export"

         xlsx.Visible = False

         ' Any material spec other than these three leaves column K empty on every row.
         Select Case txtMaterialSpec.Text
            Case "RTF"
               sMaterial = "RTF"
            Case "VENEER"
               sMaterial = "V"
            Case "FAUX"
               sMaterial = "F"
         End Select

         ' Sheet rows start at 1 while grid rows start at 0, hence i - 1. With three grid rows,
         ' the data fills sheet rows 1 to 3 and the box count lands in A4.
         Do While i <= lstDataList.RowCount
            sCode = lstDataList.Rows(i - 1).Cells("lstSpecCode").Value.ToString
            sManufCode = lstDataList.Rows(i - 1).Cells("lstManufCode").Value.ToString
            frmSending.lblAction.Text = "Adding..." + sCode

            If lstDataList.Rows(i - 1).Cells("isBox").Value = True Then

               Select Case lstDataList.Rows(i - 1).Cells("lstHinge").Value.ToString
                  Case "Right"
                     sHinge = "R"
                  Case "Left"
                     sHinge = "L"
                  Case Else
                     sHinge = ""
               End Select
               ' The end flags come from the last two characters of the spec code. For a code
               ' ending in "XY", Right gives DF "Y" and FE "N", Left gives FE "X" and DF "N", and
               ' Both gives DF "Y" and FE "X". Left and Both need a code at least two characters
               ' long, because otherwise Mid gets a start below 1.
               Select Case lstDataList.Rows(i - 1).Cells("lstFE").Value.ToString
                  Case "Right"
                     sDF = Mid(sCode, Len(sCode), 1)
                     sFE = "N"
                  Case "Left"
                     sFE = Mid(sCode, Len(sCode) - 1, 1)
                     sDF = "N"
                  Case "Both"
                     sDF = Mid(sCode, Len(sCode), 1)
                     sFE = Mid(sCode, Len(sCode) - 1, 1)
                  Case Else
                     sDF = "N"
                     sFE = "N"
               End Select
            Else
               ' Rows that are not boxes carry no hinge side or end flags, so columns D to F stay
               ' blank for them.
               sCode = lstDataList.Rows(i - 1).Cells("lstmanufCode").Value.ToString
               sHinge = ""
               sDF = ""
               sFE = ""
            End If

            sDoorFinish = lstDataList.Rows(i - 1).Cells("lstDoorFinish").Value.ToString
            ' The leading apostrophe makes Excel store a numeric finish as text, so a value such
            ' as "007" keeps its zeros.
            If IsNumeric(sDoorFinish) Then
               sDoorFinish = "'" + sDoorFinish
            End If
            sheet.Cells(i, "A") = lstDataList.Rows(i - 1).Cells("lstRoom").Value.ToString
            sheet.Cells(i, "B") = lstDataList.Rows(i - 1).Cells("lstQty").Value.ToString
            sheet.Cells(i, "C") = sManufCode
            sheet.Cells(i, "D") = sHinge
            sheet.Cells(i, "E") = sFE
            sheet.Cells(i, "F") = sDF
            sheet.Cells(i, "G") = lstDataList.Rows(i - 1).Cells("lstDrawerGuide").Value.ToString
            sheet.Cells(i, "H") = lstDataList.Rows(i - 1).Cells("lstDoorHinge").Value.ToString
            sheet.Cells(i, "I") = lstDataList.Rows(i - 1).Cells("lstDoorCode").Value.ToString
            sheet.Cells(i, "J") = sDoorFinish
            sheet.Cells(i, "K") = sMaterial
            i += 1
         Loop
         ' The total box count goes in column A of the first row after the data.
         sheet.Cells(i, "A") = iCabCount

         Dim ShellObj
         ShellObj = CreateObject("WScript.Shell").Specialfolders
         Dim sDocPath As String
         ' WScript.Shell's SpecialFolders resolves "mydocuments" to the current user's Documents
         ' path.
         sDocPath = ShellObj("mydocuments")
         ShellObj = Nothing

         ' Asked, the file is the one chosen in the dialog. Otherwise a ".kit" design name loses its
         ' extension, so "Smith.kit" becomes "Smith.xlsx".
         If Utilities.strRight(sDesignName, 4) = ".kit" Then

            If bAsk = True Then
               sExportFile = sSaveFile
            Else
               sExportFile = sDocPath + "\Dealer 2020 Exports\" + Utilities.strLeft(sDesignName, Len(sDesignName) - 4) + ".xlsx"
            End If
         Else
            If bAsk = True Then
               sExportFile = sSaveFile
            Else
               sExportFile = sDocPath + "\Dealer 2020 Exports\" + sDesignName + ".xlsx"
            End If

         End If
         frmSending.lblAction.Text = "Saving File... " + sDesignName
         ' Turning alerts off lets SaveAs replace an existing file of the same name without a
         ' prompt.
         xlsx.DisplayAlerts = False

         sheet.SaveAs(sExportFile)
         ' Closing the workbook and quitting Excel ends the hidden instance started above, after
         ' the file is saved.
         oBook.Close()
         xlsx.Quit()
      End If
   End Sub

#End Region


End Class
