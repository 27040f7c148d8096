Imports System.IO
Imports MiniExcelLibs

''' <summary>
''' ZalriVik (v17.1) driven as its user drives it, started by the 20-20 stand-in with the sample
''' design (stubs/sample) and the design name on its command line.
''' </summary>
Public Class ZalriVikTests

    ''' <summary>
    ''' Sets the design name on the command line before the default form instance is shown, so the
    ''' design is already loaded when each test starts reading controls; returns that shown
    ''' instance.
    ''' </summary>
    Private Function Open() As ZalriVik.frmMain
        Dim frm As ZalriVik.frmMain
        Driver.SetCommandLine("DesignName=Kitchen1.kit")
        frm = ZalriVik.My.MyProject.Forms.frmMain
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Also GetInfo's rules on the sample: hinge letter only for Left/Right, finished-side
    ''' suffixes (1 -MN, 8 -NA, 3 -MM, 2 -NM, 0 -NN), Facia takes the door finish, PARTS and Access UF
    ''' keep the bare model, an unpriced item keeps its code, add-ons numbered under their item, SC
    ''' and DT surcharges (B24 450+12+40), FS (SB36 540+18), quantity times unit price (W3030).
    ''' </summary>
    <Fact>
    Public Sub Load_ListsThePricedDesignWithBothCatalogsCountsAndTotals()
        Driver.Run(Sub()
                       Dim frm = Open()
                       ' The only message on load is the missing price for BLW36, the item whose
                       ' price column reads 9999 and whose spec code stays bare.
                       Assert.Equal({"Can't find price for : BLW36"}, Driver.colMessages)
                       ' Numbering restarts at 1 for the second catalog, so six rows belong to the
                       ' first catalog and three to the second; 2.1 is an add-on listed under item
                       ' 2.
                       Assert.Equal({"1", "2", "2.1", "3", "4", "5", "1", "2", "3"}, Driver.Cells(frm.lstDataList, "lstItemNum"))
                       ' Worked surcharges: B24 is 450 plus SC 12 plus DT 40, giving 502; SB36 is
                       ' 540 plus FS 18, giving 558.
                       Assert.Equal({"0", "502", "35", "624", "662", "9999", "558", "210", "104"}, Driver.Cells(frm.lstDataList, "lstPrice"))
                       ' The hinge letter is appended only for Left or Right (B24L, W3030R,
                       ' W1830R), and the two-letter finished-side suffix follows it; BLW36 keeps
                       ' its code unchanged.
                       Assert.Equal({"KN-100", "B24L-MN", "FIL3-WHT", "W3030R-NA", "B36-MM", "BLW36", "SB36-NM", "W1830R-NN", "CM8"}, Driver.Cells(frm.lstDataList, "lstSpecCode"))
                       Assert.Equal({"None", "Left", "None", "Right", "Both", "L", "Both", "Right", "None"}, Driver.Cells(frm.lstDataList, "lstHinge"))
                       ' Each row carries the door code of its own catalog: SHK for the first six
                       ' rows and RPM for the last three.
                       Assert.Equal({"SHK", "SHK", "SHK", "SHK", "SHK", "SHK", "RPM", "RPM", "RPM"}, Driver.Cells(frm.lstDataList, "lstDoorCode"))
                       ' Header boxes show the material spec, then door name, hinge and drawer
                       ' guide for the first catalog, followed by the same for the second.
                       Assert.Equal({"FAUX", "Shaker Thermofoil White", "Soft Close Hinge", "Dovetail Drawer Box", "Raised Panel Maple Paint Glaze", "Standard Hinge", "Full Side Drawer Box"},
                                    {frm.txtMaterialSpec.Text, frm.txtDoor1Name.Text, frm.txtDoor1Hinge.Text, frm.txtDrawer1Guide.Text, frm.txtDoor2Name.Text, frm.txtDoor2Hinge.Text, frm.txtDrawer2Guide.Text})
                       Assert.Equal({"8", "2", "1", "10", "16", "7", "265", "54", "144", "13", "3", "2"},
                                    {frm.txtDoorCount.Text, frm.txtDrawerCount.Text, frm.txtRollouts.Text, frm.txtKnobs.Text, frm.txtHinge.Text, frm.txtDelivery.Text,
                                     frm.txtWeight.Text, frm.txtCube.Text, frm.txtLineal.Text, frm.txtPC.Text, frm.txtSIT.Text, frm.txtFSF.Text})
                       ' The subtotal is the sum of the price column, including the 9999 row:
                       ' 0+502+35+624+662+9999+558+210+104 = 12,694. Discount is shown in
                       ' parentheses even at zero.
                       Assert.Equal({"12,694.00", "(0.00)", "0.00", "12,694.00"}, {frm.curSubTotal.Text, frm.curDiscount.Text, frm.curTax.Text, frm.curTotal.Text})
                       ' Export becomes enabled once the design has loaded.
                       Assert.True(frm.btnExport.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UpdatePricing_ResetsNonNumericEntriesAndRepricesFromTheGrid()
        Driver.Run(Sub()
                       Dim frm = Open()
                       ' A non-numeric tax rate is reset to "0" when the box loses focus, and the
                       ' total keeps the undiscounted, untaxed figure.
                       frm.txtTax.Text = "abc"
                       Driver.Raise(frm.txtTax, "OnLeave", EventArgs.Empty)
                       Assert.Equal({"0", "12,694.00"}, {frm.txtTax.Text, frm.curTotal.Text})

                       ' Pressing Enter in the factor box reprices with both boxes. Worked:
                       ' discount 12,694 × (1 − 0.9) = 1,269.40; tax 5% of 11,424.60 = 571.23;
                       ' total 11,424.60 + 571.23 = 11,995.83.
                       frm.txtFactor.Text = "0.9"
                       frm.txtTax.Text = "5"
                       Driver.Raise(frm.txtFactor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                       Assert.Equal({"12,694.00", "(1,269.40)", "571.23", "11,995.83"}, {frm.curSubTotal.Text, frm.curDiscount.Text, frm.curTax.Text, frm.curTotal.Text})
                   End Sub)
    End Sub

    <Fact>
    Public Sub Load_WithARegistryValueMissingSaysSoAndEnds()
        ' The key is opened writable so the value can be deleted for this test and written back
        ' afterwards.
        Dim oKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\20-20 Technologies", True)
        ' The current value is kept so the Finally block can restore it for the tests that follow.
        Dim sTmpPath As String = oKey.GetValue("TmpPath")
        oKey.DeleteValue("TmpPath")
        Try
            Driver.Run(Sub()
                           Dim frm = Open()
                           ' Line endings are normalised before comparing: LF becomes CRLF, and
                           ' the resulting CR CR LF collapses back to CR LF. So "a\r\nb" and
                           ' "a\nb" both compare as "a\r\nb".
                           Assert.Equal({"Cannot read registy value: " & vbCrLf & vbCrLf & "HKEY_CURRENT_USER\Software\20-20 Technologies, TmpPath" & vbCrLf & vbCrLf & "Unable to continue. Click Ok to exit."},
                                        Driver.colMessages.Select(Function(s) s.Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr)))
                           ' After the message the form is no longer visible and no grid rows were
                           ' loaded.
                           Assert.False(frm.Visible)
                           Assert.Equal(0, frm.lstDataList.RowCount)
                       End Sub)
        Finally
            ' Restored whether or not the assertions passed.
            oKey.SetValue("TmpPath", sTmpPath)
        End Try
    End Sub

    <Fact>
    Public Sub Load_HingeAndDrawerItemsAfterTheCabinetsStillPriceEveryCabinet()
        ' A modified copy of the sample design is written to the driver's root folder and passed
        ' to Run as the design file.
        Dim sDesign As String = Path.Combine(Driver.sRoot, "late-hinge.xml")
        Dim xDesign As New Xml.XmlDocument
        Dim xCatalog As Xml.XmlNode
        xDesign.Load(Path.Combine(Driver.sRepo, "stubs/sample/Kitchen1.xml"))
        xCatalog = xDesign.SelectSingleNode("/Project/Design/Catalog[1]")
        ' Each feature coded 8830000 or 8840000 in the first catalog is turned into an Item
        ' appended after the cabinets. Its ManufCode is the feature's option code and its Class is
        ' the first three characters of the feature code, for example "8830000" becomes "883".
        For Each xFeature As Xml.XmlNode In xCatalog.SelectNodes("FeatureSet/Feature[Code='8830000' or Code='8840000']")
            xCatalog.AppendChild(xDesign.CreateElement("Item")).InnerXml = "<ManufCode>" & xFeature.SelectSingleNode("Option/Code").InnerText & "</ManufCode><Class>" & Left(xFeature("Code").InnerText, 3) & "</Class>"
            ' The feature is removed so the value reaches the program only as a late item.
            xFeature.ParentNode.RemoveChild(xFeature)
        Next
        xDesign.Save(sDesign)
        Driver.Run(Sub()
                       Dim frm = Open()
                       ' Prices match the unmodified sample, so items listed after the cabinets
                       ' still reach every cabinet.
                       Assert.Equal({"0", "502", "35", "624", "662", "9999", "558", "210", "104"}, Driver.Cells(frm.lstDataList, "lstPrice"))
                       ' Row 1 (B24) still carries the SC hinge code.
                       Assert.Equal("SC", frm.lstDataList.Rows(1).Cells("lstDoorHinge").Value)
                   End Sub, sDesign:=sDesign)
    End Sub

    <Fact>
    Public Sub Timer_TellsTheProjectObjectToResetTheReportTimerEvery10Seconds()
        Driver.Run(Sub()
                       Dim frm = Open()
                       ' The flag is cleared first, so the assertion can only pass if the timer
                       ' set it again.
                       xObject.clsTTProject.Project.ResetReportTimer = False
                       ' Pumps 10.5 seconds of messages, just past one 10-second interval.
                       Driver.Pump(10500)
                       Assert.True(xObject.clsTTProject.Project.ResetReportTimer)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Close_SavesTheHeaderTellsTheProjectObjectAndTheNextStartShowsIt()
        ' These flags are preset to the opposite of what closing should leave, so the assertions
        ' after the run prove that the close changed them.
        xObject.clsTTProject.Project.ReportIsAlive = True
        xObject.clsTTProject.Project.Unlock2020 = False
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtPONum.Text = "PO-815"
                       frm.txtAccountNum.Text = "ACC-1"
                       frm.txtShipTo.Text = "12 Main St"
                       frm.cmdClose.PerformClick()
                       Assert.False(frm.Visible)
                   End Sub)
        Assert.False(xObject.clsTTProject.Project.ReportIsAlive)
        Assert.True(xObject.clsTTProject.Project.Unlock2020)
        ' A second Run starts the form again, and the header typed before closing must reappear.
        Driver.Run(Sub()
                       Dim frm = Open()
                       Assert.Equal({"PO-815", "ACC-1", "12 Main St"}, {frm.txtPONum.Text, frm.txtAccountNum.Text, frm.txtShipTo.Text})
                   End Sub)
    End Sub

    <Fact>
    Public Sub FinishedEnds_OkRepricesFromTheRowsDoorColumn()
        ' Collects the left and right side text each time the finished-ends dialog opens, in the
        ' order the dialogs appear.
        Dim colSides As New List(Of String)
        Driver.Run(Sub()
                       Dim frm = Open()
                       ' SHK 450 + 2 matching sides x 1.5 x FE-WD 40 (veneer) + GLAZEPNT 50
                       Driver.ClickCell(frm.lstDataList, "lstFE", 1)
                       ' The right side changes from N to M, so B24L-MN becomes B24L-MM. The
                       ' subtotal moves by 620 − 502: 12,694 + 118 = 12,812.
                       Assert.Equal({"B24L-MM", "620", "Both", "12,812.00"}, {frm.lstDataList.Rows(1).Cells("lstSpecCode").Value, CStr(frm.lstDataList.Rows(1).Cells("lstPrice").Value), frm.lstDataList.Rows(1).Cells("lstFE").Value, frm.curSubTotal.Text})
                       ' Raw on both sides: SHK 300 + GLAZEPNT 50, no finished-end charge
                       Driver.ClickCell(frm.lstDataList, "lstFE", 3)
                       Assert.Equal({"W3030R-NN", "350", "None"}, {frm.lstDataList.Rows(3).Cells("lstSpecCode").Value, CStr(frm.lstDataList.Rows(3).Cells("lstPrice").Value), frm.lstDataList.Rows(3).Cells("lstFE").Value})
                       ' The dialog opens prefilled from the current suffix: -MN gives Matching
                       ' and Raw Side, and -NA gives Raw Side and Appliance.
                       Assert.Equal({"Matching", "Raw Side", "Raw Side", "Appliance"}, colSides)
                   End Sub,
                   Sub(oForm)
                       ' The callback sees every form shown during the run; forms other than the
                       ' finished-ends dialog are ignored.
                       Dim frmFE = TryCast(oForm, ZalriVik.frmFEOptions)
                       If frmFE Is Nothing Then Return
                       colSides.Add(frmFE.cboLeftSide.Text)
                       colSides.Add(frmFE.cboRightSide.Text)
                       ' A count of 2 means this is the first dialog, for row 1; the second
                       ' dialog, for row 3, gets a raw right side instead.
                       If colSides.Count = 2 Then
                           frmFE.cboRightSide.SelectedItem = "Matching"
                       Else
                           frmFE.cboRightSide.SelectedItem = "Raw Side"
                       End If
                       frmFE.btnOK.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub Print_ShowsEveryRowAndTheHeaderDoorAndTotals()
        Dim sReport As String = ""
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtPONum.Text = "P-200"
                       frm.btnPrint.PerformClick()
                   End Sub,
                   Sub(oForm)
                       ' The report text is captured and the report form closed; other forms pass
                       ' through untouched.
                       If TypeOf oForm Is ZalriVik.frmReport Then
                           sReport = DirectCast(oForm, ZalriVik.frmReport).ReportViewer1.Text
                           oForm.Close()
                       End If
                   End Sub)
        ' The trailing CRLF checks that the PO line holds exactly the typed value.
        Assert.Contains("PO: P-200" & vbCrLf, sReport)
        Assert.Contains("MaterialSpec: FAUX", sReport)
        Assert.Contains("DrawerGuide: Dovetail Drawer Box", sReport)
        Assert.Contains("SubTotal: 12,694.00", sReport)
        ' The second catalog's item 3 row shows quantity 2 at unit price 52 with an extended price
        ' of 104, since 2 × 52 = 104.
        Assert.Contains(vbTab & "3" & vbTab & "2" & vbTab & "CM8" & vbTab & "Crown Moulding 8 Ft" & vbTab & vbTab & vbTab & "52" & vbTab & "104" & vbTab, sReport)
        ' Each grid row prints as one line starting with a tab, so 9 such lines means all 9 rows
        ' were printed.
        Assert.Equal(9, sReport.Split({vbCrLf}, StringSplitOptions.None).Count(Function(sLine) sLine.StartsWith(vbTab)))
    End Sub

    <Fact>
    Public Sub Export_WritesTheGridAsXlsxRowsAToKThenTheBoxCount()
        ' Deleted first so that the assertions can only read a file written by this run.
        Dim sFile As String = Path.Combine(Driver.sDocs, "Dealer 2020 Exports/Chosen.xlsx")
        File.Delete(sFile)
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.btnExport.PerformClick()
                   End Sub,
                   Sub(oForm) Driver.SaveAs(oForm, sFile))
        ' Without a header row, MiniExcel keys each cell by its column letter, A through K here.
        Dim colRows = MiniExcel.Query(sFile).Cast(Of IDictionary(Of String, Object)).ToList
        ' The nine grid rows come first, in grid order, followed by one box-count row.
        Assert.Equal(10, colRows.Count)
        ' The spec B24L-MN is split into model, hinge letter and the two finished sides, each in
        ' its own column.
        Assert.Equal({"Kitchen", "1", "B24", "L", "M", "N", "DS-DTCD", "SC", "SHK", "WHT", "F"}, colRows(1).Values.Select(Function(o) o & "").ToArray)
        Assert.Equal({"Kitchen", "2", "W3030", "R", "N", "A", "DS-DTCD", "SC", "SHK", "WHT", "F"}, colRows(3).Values.Select(Function(o) o & "").ToArray)
        ' A moulding item without hinge or finished sides leaves those three columns empty.
        Assert.Equal({"Island", "2", "CM8", "", "", "", "DS-FSCD", "STD", "RPM", "CRM", "F"}, colRows(8).Values.Select(Function(o) o & "").ToArray)
        ' The last row holds the box count, 7, which matches the delivery box on the form.
        Assert.Equal("7", CStr(colRows(9)("A")))
    End Sub

    <Fact>
    Public Sub Send_WithAnAccountFieldEmptyHighlightsTheFieldsAndSendsNothing()
        ' The mail count is taken first so the final assertion can show that nothing was sent.
        Dim iMails As Integer = Driver.Mails.Length
        Driver.Run(Sub()
                       Dim frm = Open()
                       frm.txtAccountNum.Text = "A-1"
                       frm.txtAccountName.Text = "Builder Supply"
                       frm.txtEmail.Text = ""
                       frm.btnSend.PerformClick()
                       ' Missing required fields are marked with this pale yellow back colour.
                       Assert.Equal(Color.FromArgb(255, 250, 150), frm.txtEmail.BackColor)
                       Assert.Equal(Color.FromArgb(255, 250, 150), frm.txtAccountName.BackColor)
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
        ' The flag selects the order-file format, and with it the export folder checked at the
        ' end; the Finally block sets it back to true.
        Driver.SetExcel(bExcel)
        Try
            Driver.Run(Sub()
                           Dim frm = Open()
                           frm.txtPONum.Text = "P-9"
                           frm.txtAccountNum.Text = "A-2"
                           frm.txtAccountName.Text = "Cabinet Co"
                           frm.txtEmail.Text = "orders@example.com"
                           frm.btnSend.PerformClick()
                           Assert.True(frm.Enabled)
                       End Sub,
                       Sub(oForm)
                           Dim frmSend = TryCast(oForm, ZalriVik.frmSending)
                           ' Waits until the sending form shows its OK button, that is, when the
                           ' final result text is in place.
                           If frmSend Is Nothing OrElse Not frmSend.btnOK.Visible Then Return
                           sResult = frmSend.lblAction.Text
                           ' One case dismisses the box by closing it and the other by clicking
                           ' OK; both must leave the main form enabled.
                           If bCloseBox Then frmSend.Close() Else frmSend.btnOK.PerformClick()
                       End Sub)
        Finally
            Driver.SetExcel(True)
        End Try
        Assert.Equal("The file send successfully." & vbCrLf & "A confirmation email will be sent to : orders@example.com", sResult)
        Assert.Equal(iMails + 1, Driver.Mails.Length)
        Dim sMail As String = Driver.Mails.Last
        Assert.Contains("20-20 Order (V15), PO#: P-9", sMail)
        Assert.Contains("Total List    $ : 12,694.00", sMail)
        Assert.Contains("Account #       : A-2", sMail)
        ' The drawer guides of both catalogs are joined with " & ".
        Assert.Contains("Drawer Slide    : Dovetail Drawer Box & Full Side Drawer Box", sMail)
        Assert.Contains("Box Count       : 7", sMail)
        Assert.Contains("name=" & sAttachment, sMail)
        ' The order file must be gone from the export folder that matches the chosen format once
        ' the send has finished.
        Assert.False(File.Exists(Path.Combine(Driver.sDocs, If(bExcel, "Dealer 2020 Exports", "RSI 2020 Exports"), sAttachment)))
    End Sub

End Class
