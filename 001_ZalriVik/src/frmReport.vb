' Builds a printable order report from whatever is currently shown on frmMain. On load, each row
' of frmMain's item grid is copied into the typed dtItemList table. Hinge and FE direction words
' become single letters, and a per-unit price is derived from each line total. Every header and
' totals text box is then handed to the local report as a named parameter, and the viewer
' refreshes. frmMain's grid and text boxes are read directly, so they must hold the order before
' this form loads.
Imports Microsoft.Reporting.WinForms

Public Class frmReport
    ''' <summary>
    ''' Empties and releases the item dataset on close. Load only appends rows, so whatever is in
    ''' the table at load time appears on the report.
    ''' </summary>
    Private Sub frmReport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.dsItemList.Clear()
        Me.dsItemList.Dispose()
    End Sub

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One typed row variable is reused. Each pass assigns it a fresh row from
        ' NewdtItemListRow, so rows already added are not overwritten.
        Dim iRpt As dsItemList.dtItemListRow = Nothing
        Dim ctr As Integer = 0

        ' An empty grid skips the loop entirely, leaving a report with header parameters and no
        ' item lines.
        For ctr = 0 To frmMain.lstDataList.RowCount - 1
            iRpt = dsItemList.dtItemList.NewdtItemListRow
            iRpt.ItemNum = frmMain.lstDataList.Rows(ctr).Cells("lstItemNum").Value
            iRpt.Qty = frmMain.lstDataList.Rows(ctr).Cells("lstQty").Value
            iRpt.SpecCode = frmMain.lstDataList.Rows(ctr).Cells("lstSpecCode").Value
            iRpt.Description = frmMain.lstDataList.Rows(ctr).Cells("lstDesc").Value

            ' Only these three words are translated. Any other grid value leaves Hinge unassigned
            ' on the new row.
            Select Case frmMain.lstDataList.Rows(ctr).Cells("lstHinge").Value
                Case "Both"
                    iRpt.Hinge = "B"
                Case "Right"
                    iRpt.Hinge = "R"
                Case "Left"
                    iRpt.Hinge = "L"
            End Select

            ' "None" is stored as an empty string. Any value outside the four listed cases leaves
            ' FE unassigned.
            Select Case frmMain.lstDataList.Rows(ctr).Cells("lstFE").Value
                Case "Both"
                    iRpt.FE = "B"
                Case "Right"
                    iRpt.FE = "R"
                Case "Left"
                    iRpt.FE = "L"
                Case "None"
                    iRpt.FE = ""
            End Select

            ' The grid's price column holds the line total, so the unit price is that total
            ' divided by quantity. For example, 250 over 4 gives 62.50. The format's second
            ' section wraps negatives in parentheses, so -1234.5 prints as (1,234.50).
            iRpt.Price = Format((frmMain.lstDataList.Rows(ctr).Cells("lstPrice").Value / frmMain.lstDataList.Rows(ctr).Cells("lstQty").Value), "#,0.00;(#,0.00)")
            ' The line total keeps the grid value unchanged and only gets the same thousands,
            ' two-decimal and parentheses formatting.
            iRpt.TotalPrice = Format(frmMain.lstDataList.Rows(ctr).Cells("lstPrice").Value, "#,0.00;(#,0.00)")
            iRpt.Note = frmMain.lstDataList.Rows(ctr).Cells("lstNote").Value

            Me.dsItemList.dtItemList.Rows.Add(iRpt)
            ' Committing after each add leaves every row in the Unchanged state, as if loaded from
            ' a source.
            Me.dsItemList.dtItemList.AcceptChanges()
        Next

        ' Each name must match a parameter declared in the report definition. Only the PO number
        ' is trimmed; every other box is passed exactly as typed.
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("PO", Trim(frmMain.txtPONum.Text)))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("AccNum", frmMain.txtAccountNum.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("AccName", frmMain.txtAccountName.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("ShipTo", frmMain.txtShipTo.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Builder", frmMain.txtBuilder.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("ProjectNum", frmMain.txtProjectNum.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("SalesPerson", frmMain.txtSalesPerson.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Project", frmMain.txtProject.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Lot", frmMain.txtLot.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Email", frmMain.txtEmail.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("MaterialSpec", frmMain.txtMaterialSpec.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Door", frmMain.txtDoor1Name.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("DoorHinge", frmMain.txtDoor1Hinge.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("DrawerGuide", frmMain.txtDrawer1Guide.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Door2", frmMain.txtDoor2Name.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("DoorHinge2", frmMain.txtDoor2Hinge.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("DrawerGuide2", frmMain.txtDrawer2Guide.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("DoorCount", frmMain.txtDoorCount.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("DrawerCount", frmMain.txtDrawerCount.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Rollouts", frmMain.txtRollouts.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Knobs", frmMain.txtKnobs.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Hinge", frmMain.txtHinge.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Delivery", frmMain.txtDelivery.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Weight", frmMain.txtWeight.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Cube", frmMain.txtCube.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Lineal", frmMain.txtLineal.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("PC", frmMain.txtPC.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("SIT", frmMain.txtSIT.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("FSF", frmMain.txtFSF.Text))
        ' Money amounts go to the report as the displayed text of frmMain's controls, not as
        ' numbers. Any formatting shown there carries through.
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("SubTotal", frmMain.curSubTotal.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Factor", frmMain.txtFactor.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Discount", frmMain.curDiscount.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Adjustments", frmMain.curAdj.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Tax", frmMain.curTax.Text))
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Freight", frmMain.curFreight.Text))  'insert freight field 7/23/2021
        ReportViewer1.LocalReport.SetParameters(New ReportParameter("Total", frmMain.curTotal.Text))

        ' Rendering happens here, so it must follow both the row fill and all parameter
        ' assignments.
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
