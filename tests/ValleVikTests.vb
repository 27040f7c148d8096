Imports System.IO
Imports MiniExcelLibs

''' <summary>
''' ValleVik (v17.2) driven as its user drives it, on the sample design (stubs/sample).
''' </summary>
Public Class ValleVikTests

    ''' <summary>
    ''' Show raises the form's Load event, which reads and prices the design, so every test can
    ''' assert right after Open. Message boxes raised during Load are answered by Driver's timer and
    ''' collected in Driver.colMessages.
    ''' </summary>
    Private Function Open() As ValleVik.frmMain
        Dim frm As ValleVik.frmMain = ValleVik.My.MyProject.Forms.frmMain
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub Load_ListsThePricedDesignWithBothCatalogsCountsAndTotals()
        Driver.Run(Sub()
                       Dim frm = Open()
                       ' The BLW36 row has no price but is still listed, at 9999 in the price
                       ' column.
                       Assert.Equal({"Can't find price for : BLW36"}, Driver.colMessages)
                       ' Item numbers can repeat (3 and 4 each appear twice) or take a sub-number,
                       ' as the filler row 1.1 does under item 1.
                       Assert.Equal({"1", "1.1", "2", "3", "3", "4", "4", "5", "6"}, Driver.Cells(frm.lstDataList, "lstItemNum"))
                       Assert.Equal({"B24L-MN", "FIL3-WHT", "W3030R-NA", "B36-MM", "BLW36", "KN-100", "SB36-NM", "W1830R-NN", "CM8"}, Driver.Cells(frm.lstDataList, "lstSpecCode"))
                       Assert.Equal({"502", "35", "312", "662", "9999", "28", "560", "210", "52"}, Driver.Cells(frm.lstDataList, "lstPrice"))
                       ' Rows without finished ends show "-" for the filler, "" for the knob, or
                       ' "None".
                       Assert.Equal({"Left", "-", "Right", "Both", "Both", "", "Right", "None", "None"}, Driver.Cells(frm.lstDataList, "lstFE"))
                       Assert.Equal("RTF", frm.txtMaterialSpec.Text)
                       Assert.Equal({"Shaker Thermofoil White", "Soft Close Hinge", "Dovetail Drawer Box", "Raised Panel Maple Paint Glaze", "Standard Hinge", "Full Side Drawer Box"},
                                    {frm.txtDoor1Name.Text, frm.txtDoor1Hinge.Text, frm.txtDrawer1Guide.Text, frm.txtDoor2Name.Text, frm.txtDoor2Hinge.Text, frm.txtDrawer2Guide.Text})
                       Assert.Equal({"8", "2", "1", "10", "16", "7", "265", "54", "240", "13", "3", "2"},
                                    {frm.txtDoorCount.Text, frm.txtDrawerCount.Text, frm.txtRollouts.Text, frm.txtKnobs.Text, frm.txtHinge.Text, frm.txtDelivery.Text,
                                     frm.txtWeight.Text, frm.txtCube.Text, frm.txtLineal.Text, frm.txtPC.Text, frm.txtSIT.Text, frm.txtFSF.Text})
                       ' The subtotal is the sum of the price column with the placeholder
                       ' included: 502+35+312+662+9999+28+560+210+52 = 12,360.00. Tax at 8% is
                       ' 988.80 and the total is 13,348.80, with the zero discount shown in
                       ' parentheses.
                       Assert.Equal({"12,360.00", "(0.00)", "8", "988.80", "13,348.80"}, {frm.curSubTotal.Text, frm.curDiscount.Text, frm.txtTax.Text, frm.curTax.Text, frm.curTotal.Text})
                       Assert.Equal("C:\Designs\Kitchen1.kit", frm.txtFileName.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Load_KnobMissingFromThePriceListIsToldAndListedAtThePlaceholderPrice()
        Dim sDesign As String = Path.Combine(Driver.sRoot, "unpriced-knob.xml")
        ' Renaming the knob's code in a copy of the sample makes the knob miss the price list as
        ' well.
        File.WriteAllText(sDesign, File.ReadAllText(Path.Combine(Driver.sRepo, "stubs/sample/Kitchen1.xml")).Replace("<Code>KN-100</Code>", "<Code>KN-999</Code>"))
        Driver.Run(Sub()
                       Dim frm = Open()
                       Assert.Equal({"Can't find price for : BLW36", "Can't find price for : KN-999"}, Driver.colMessages)
                       Assert.Equal("9999", CStr(frm.lstDataList.Rows(5).Cells("lstPrice").Value))
                       ' The knob's 28 is replaced by 9999: 12,360 − 28 + 9999 = 22,331.
                       Assert.Equal("22,331.00", frm.curSubTotal.Text)
                   End Sub, sDesign:=sDesign)
    End Sub

    <Fact>
    Public Sub Load_EmptyQuoteSaysNothingToExportAndEnds()
        Dim sEmpty As String = Path.Combine(Driver.sRoot, "empty.xml")
        ' XmlDocument cannot load an empty file. The test expects the program to turn that into a
        ' single message and a hidden, empty form.
        File.WriteAllText(sEmpty, "")
        Driver.Run(Sub()
                       Dim frm = Open()
                       Assert.Equal({"Nothing to export."}, Driver.colMessages)
                       Assert.False(frm.Visible)
                       Assert.Equal(0, frm.lstDataList.RowCount)
                   End Sub, sDesign:=sEmpty)
    End Sub

    <Fact>
    Public Sub UpdatePricing_ResetsNonNumericEntriesAndRepricesDiscountTaxAndTotal()
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtFactor.Text = "abc"
                       frm.curFreight.Text = "x"
                       ' Leaving the factor box reprices the order. Entries that are not numbers
                       ' are first reset to 0 and 0.00, so a factor of 0 discounts the whole
                       ' 12,360.00.
                       Driver.Raise(frm.txtFactor, "OnLeave", EventArgs.Empty)
                       Assert.Equal({"0", "0.00", "(12,360.00)"}, {frm.txtFactor.Text, frm.curFreight.Text, frm.curDiscount.Text})

                       frm.txtFactor.Text = "0.9"
                       frm.txtTax.Text = "5"
                       frm.curFreight.Text = "100"
                       ' Pressing Enter in the freight box also reprices. Discount is 12,360 × (1
                       ' − 0.9) = 1,236.00, tax is 5% of 11,124.00 = 556.20, and the total is
                       ' 11,124.00 + 556.20 + 100.00 = 11,780.20.
                       Driver.Raise(frm.curFreight, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                       Assert.Equal({"(1,236.00)", "556.20", "100.00", "11,780.20"}, {frm.curDiscount.Text, frm.curTax.Text, frm.curFreight.Text, frm.curTotal.Text})
                   End Sub)
    End Sub

    <Fact>
    Public Sub FinishedEnds_OkRepricesTheRowAndCancelOrDashChangesNothing()
        ' Both locals are shared by the test body and the dialog handler, which run on the same
        ' thread. sAnswer tells the handler which button to press.
        Dim colSides As New List(Of String)
        Dim sAnswer As String = "Cancel"
        Driver.Run(Sub()
                       Dim frm = Open()
                       Driver.ClickCell(frm.lstDataList, "lstFE", 0)
                       ' After Cancel the first row is unchanged, even though the handler had set
                       ' the right side to Matching.
                       Assert.Equal({"B24L-MN", "502", "Left", "12,360.00"}, {frm.lstDataList.Rows(0).Cells("lstSpecCode").Value, CStr(frm.lstDataList.Rows(0).Cells("lstPrice").Value), frm.lstDataList.Rows(0).Cells("lstFE").Value, frm.curSubTotal.Text})

                       ' WD door with paint and glaze: base RPM 520 + 2 matching sides x 1.5 x FE-WD 40 + GLAZEPNT 50
                       sAnswer = "OK"
                       Driver.ClickCell(frm.lstDataList, "lstFE", 0)
                       ' OK changes the right side letter from N to M and the ends to Both. The
                       ' subtotal moves by the price change: 12,360 − 502 + 690 = 12,548.
                       Assert.Equal({"B24L-MM", "690", "Both", "12,548.00"}, {frm.lstDataList.Rows(0).Cells("lstSpecCode").Value, CStr(frm.lstDataList.Rows(0).Cells("lstPrice").Value), frm.lstDataList.Rows(0).Cells("lstFE").Value, frm.curSubTotal.Text})
                       ' Each time the dialog opened it showed Matching on the left and Raw Side
                       ' on the right, so the cancelled change left nothing behind.
                       Assert.Equal({"Matching", "Raw Side", "Matching", "Raw Side"}, colSides)

                       Driver.ClickCell(frm.lstDataList, "lstFE", 1)
                       ' The filler row, whose ends are "-", opens no dialog and shows a message
                       ' instead.
                       Assert.Equal({"Can't find price for : BLW36", "No finished ends options for this item"}, Driver.colMessages)
                   End Sub,
                   Sub(oForm)
                       ' The handler is handed every visible form on each timer tick, and it
                       ' ignores anything but the finished-ends dialog.
                       Dim frmFE = TryCast(oForm, ValleVik.frmFEOptions)
                       If frmFE Is Nothing Then Return
                       colSides.Add(frmFE.cboLeftSide.Text)
                       colSides.Add(frmFE.cboRightSide.Text)
                       frmFE.cboRightSide.SelectedItem = "Matching"
                       If sAnswer = "OK" Then frmFE.btnOK.PerformClick() Else frmFE.btnCancel.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub Print_ShowsEveryRowAndTheHeaderDoorAndTotals()
        Dim sReport As String = ""
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtPONum.Text = " P-100 "
                       frm.txtAccountName.Text = "Builder Supply"
                       ' The report form is read and closed in the handler so that the button's
                       ' call can return and Run can end. sReport is checked only after Run has
                       ' joined the thread.
                       frm.btnPrint.PerformClick()
                   End Sub,
                   Sub(oForm)
                       If TypeOf oForm Is ValleVik.frmReport Then
                           sReport = DirectCast(oForm, ValleVik.frmReport).ReportViewer1.Text
                           oForm.Close()
                       End If
                   End Sub)
        ' The padded " P-100 " is printed trimmed, so the line ends right after P-100.
        Assert.Contains("PO: P-100" & vbCrLf, sReport)
        Assert.Contains("AccName: Builder Supply", sReport)
        Assert.Contains("Door2: Raised Panel Maple Paint Glaze", sReport)
        Assert.Contains("Total: 13,348.80", sReport)
        ' Item 2 has a quantity of 2 at 156 each, so its extended price is 312.
        Assert.Contains(vbTab & "2" & vbTab & "2" & vbTab & "W3030R-NA" & vbTab & "Wall 30 x 30" & vbTab & "R" & vbTab & "R" & vbTab & "156" & vbTab & "312" & vbTab, sReport)
        Assert.Contains(vbTab & "1.1" & vbTab & "1" & vbTab & "FIL3-WHT" & vbTab, sReport)
        ' Each row's first field is empty, so every bound row's line starts with a tab; there are
        ' 9 such lines, one per grid row.
        Assert.Equal(9, sReport.Split({vbCrLf}, StringSplitOptions.None).Count(Function(sLine) sLine.StartsWith(vbTab)))
    End Sub

    <Fact>
    Public Sub Export_WritesTheGridAsXlsxRowsAToKThenTheBoxCount()
        Dim sFile As String = Path.Combine(Driver.sDocs, "Contoso 2020 Exports/Chosen.xlsx")
        ' Deleting the file first means the file read below can only come from this run.
        File.Delete(sFile)
        Driver.Run(Sub()
                       Dim frm = Open()
                       Assert.True(frm.btnExport.Enabled)
                       frm.btnExport.PerformClick()
                   End Sub,
                   Sub(oForm) Driver.SaveAs(oForm, sFile))
        Dim colRows = MiniExcel.Query(sFile).Cast(Of IDictionary(Of String, Object)).ToList
        ' The workbook holds the nine grid rows, then one row with the box count.
        Assert.Equal(10, colRows.Count)
        ' The spec code is split across columns: B24L-MN gives B24, L, M and N, and FIL3-WHT gives
        ' FIL3 followed by three empty cells.
        Assert.Equal({"Kitchen", "1", "B24", "L", "M", "N", "DS-DTCD", "SC", "SHK", "WHT", "RTF"}, colRows(0).Values.Select(Function(o) o & "").ToArray)
        Assert.Equal({"Kitchen", "1", "FIL3", "", "", "", "DS-DTCD", "SC", "SHK", "WHT", "RTF"}, colRows(1).Values.Select(Function(o) o & "").ToArray)
        ' SB36-NM gives SB36, an empty cell, N and M. Its door columns (RPM, CRM) differ from
        ' those of the kitchen rows.
        Assert.Equal({"Island", "1", "SB36", "", "N", "M", "DS-FSCD", "STD", "RPM", "CRM", "RTF"}, colRows(6).Values.Select(Function(o) o & "").ToArray)
        ' Without a header row, MiniExcel names the columns A, B and so on, so the box count 7 is
        ' read from column A.
        Assert.Equal("7", CStr(colRows(9)("A")))
    End Sub

    <Fact>
    Public Sub Send_WithAnAccountFieldEmptyHighlightsTheFieldsAndSendsNothing()
        ' Comparing the mail count before and after shows whether anything was sent.
        Dim iMails As Integer = Driver.Mails.Length
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtAccountNum.Text = "A-1"
                       frm.txtAccountName.Text = ""
                       frm.txtEmail.Text = "buyer@example.com"
                       frm.btnSend.PerformClick()
                       Assert.Equal(Color.FromArgb(255, 250, 150), frm.txtAccountName.BackColor)
                       ' The filled-in account number is highlighted too, along with the empty
                       ' name.
                       Assert.Equal(Color.FromArgb(255, 250, 150), frm.txtAccountNum.BackColor)
                       Assert.Equal("Highlighted fields must be entered to submit this order.", Driver.colMessages.Last)
                   End Sub)
        Assert.Equal(iMails, Driver.Mails.Length)
    End Sub

    <Theory>
    <InlineData(True, "Kitchen1.xlsx", False)>
    <InlineData(False, "Kitchen1.txt", True)>
    Public Sub Send_MailsTheOrderFileWithTheSummaryAndDeletesIt(ByVal bExcel As Boolean, ByVal sAttachment As String, ByVal bCloseBox As Boolean)
        Dim iMails As Integer = Driver.Mails.Length
        Dim sResult As String = ""
        ' The registry key decides whether Excel counts as installed, which enables Export and
        ' chooses .xlsx over .txt for the attachment. Finally sets it back so that later tests see
        ' Excel.
        Driver.SetExcel(bExcel)
        Try
            Driver.Run(Sub()
                           Dim frm = Open()
                           Assert.Equal(bExcel, frm.btnExport.Enabled)
                           frm.txtPONum.Text = "P-7"
                           frm.txtAccountNum.Text = "A-1"
                           frm.txtAccountName.Text = "Builder Supply"
                           frm.txtEmail.Text = "buyer@example.com"
                           frm.btnSend.PerformClick()
                           Assert.True(frm.Enabled)
                       End Sub,
                       Sub(oForm)
                           Dim frmSend = TryCast(oForm, ValleVik.frmSending)
                           ' The handler waits until the sending form shows its OK button, which
                           ' means the result text is already in place.
                           If frmSend Is Nothing OrElse Not frmSend.btnOK.Visible Then Return
                           sResult = frmSend.lblAction.Text
                           ' Without Excel the box is closed rather than confirmed, so both ways
                           ' of dismissing it are covered.
                           If bCloseBox Then frmSend.Close() Else frmSend.btnOK.PerformClick()
                       End Sub)
        Finally
            Driver.SetExcel(True)
        End Try
        Assert.Equal("The file send successfully." & vbCrLf & "A confirmation email will be sent to : buyer@example.com", sResult)
        ' Each send adds exactly one mail.
        Assert.Equal(iMails + 1, Driver.Mails.Length)
        Dim sMail As String = Driver.Mails.Last
        Assert.Contains("20-20 Order (V10), PO#: P-7", sMail)
        Assert.Contains("Net Price     $ : 13,348.80", sMail)
        Assert.Contains("Account Name    : Builder Supply", sMail)
        Assert.Contains("Door Details    : Shaker Thermofoil White & Raised Panel Maple Paint Glaze", sMail)
        Assert.Contains("Door Count      : 8", sMail)
        Assert.Contains("Box Count       : 7", sMail)
        Assert.Contains("name=" & sAttachment, sMail)
        ' After sending, the attachment is gone from where it was written: the ProgramData reports
        ' folder for .xlsx, or the documents export folder for .txt.
        Assert.False(File.Exists(If(bExcel, Path.Combine(Driver.sRoot, "ProgramData/20-20 Technologies/2020Reports/IXRORIO", sAttachment), Path.Combine(Driver.sDocs, "Dealer 2020 Exports", sAttachment))))
    End Sub

    <Fact>
    Public Sub Close_SavesTheHeaderThatTheNextStartShows()
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtPONum.Text = "PO-4711"
                       frm.txtAccountNum.Text = "ACC-9"
                       frm.txtLot.Text = "Lot 3"
                       frm.cmdClose.PerformClick()
                       ' Closing hides the form, but the header values must outlive it.
                       Assert.False(frm.Visible)
                   End Sub)
        ' The second Run starts a new thread with a new default form, so these values can only
        ' come from what Close saved.
        Driver.Run(Sub()
                       Dim frm = Open()
                       Assert.Equal({"PO-4711", "ACC-9", "Lot 3"}, {frm.txtPONum.Text, frm.txtAccountNum.Text, frm.txtLot.Text})
                   End Sub)
    End Sub

End Class
