' Prices rows of the order grid and keeps the order totals in step. Clicking a row's finished-ends
' cell reads the side letters from the end of its spec code and lets the user change them in
' frmFEOptions. The row is then repriced from the price list table and the current door, material
' and hardware settings, and the price change is moved into curSubTotal. UpdatePricing works out
' the discount, tax and total from the subtotal and the factor, tax, adjustment and freight boxes.
' Those boxes' handlers highlight the box being edited and call UpdatePricing again when input is
' confirmed or focus leaves.
Imports System.Data
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub lstDataList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDataList.CellClick
        ' Only clicks on a data row's lstFE cell are handled; header clicks come with a RowIndex
        ' of -1.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> lstDataList.Columns.Item("lstFE").Index Then Exit Sub
        ' A "-" in lstFE marks an item with no finished-end choices, so the dialog is not opened.
        If lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "-" Then
            MsgBox("No finished ends options for this item", MsgBoxStyle.OkOnly, "Message")
            Exit Sub
        End If
        Dim sFERight, sFELeft, sSpecCode As String
        sSpecCode = lstDataList.Rows(e.RowIndex).Cells("lstSpecCode").Value
        ' The last two characters of the spec code hold the finished-end letters, left then right.
        ' A code ending "MN" gives Matching on the left and Raw Side on the right. Any letter
        ' other than M, F, A or N leaves that combo text as it was.
        sFERight = Mid(sSpecCode, Len(sSpecCode), 1)
        sFELeft = Mid(sSpecCode, Len(sSpecCode) - 1, 1)
        Select Case sFERight
            Case "M"
                frmFEOptions.cboRightSide.Text = "Matching"
            Case "F"
                frmFEOptions.cboRightSide.Text = "Faux"
            Case "A"
                frmFEOptions.cboRightSide.Text = "Appliance"
            Case "N"
                frmFEOptions.cboRightSide.Text = "Raw Side"
        End Select
        Select Case sFELeft
            Case "M"
                frmFEOptions.cboLeftSide.Text = "Matching"
            Case "F"
                frmFEOptions.cboLeftSide.Text = "Faux"
            Case "A"
                frmFEOptions.cboLeftSide.Text = "Appliance"
            Case "N"
                frmFEOptions.cboLeftSide.Text = "Raw Side"
        End Select
        frmFEOptions.lblCode.Text = "Current Spec Code : " & lstDataList.Rows(e.RowIndex).Cells("lstSpecCode").Value
        frmFEOptions.ShowDialog()
        ' Cancelling the dialog leaves the row, its price and the subtotal unchanged.
        If frmFEOptions.DialogResult = DialogResult.OK Then
            ' Single quotes in the manufacturer code are doubled so the DataTable filter
            ' expression stays valid. rsDataRow is assigned here, before any rstGet call below.
            rsDataRow = rsPriceList.Tables("tblPriceList").Select("MODEL = '" & Replace(lstDataList.Rows(e.RowIndex).Cells("lstManufCode").Value & "", "'", "''") & "'")
            ' The old row price is kept so that only the difference is moved into the subtotal
            ' later.
            cPreviousPrice = lstDataList.Rows(e.RowIndex).Cells("lstPrice").Value
            cPrice = rstGet(sDoorCode)
            ' If the selection matches none of the listed items, the letter read from the spec
            ' code is kept.
            Select Case frmFEOptions.cboRightSide.SelectedItem
                Case "Matching"
                    sFERight = "M"
                Case "Faux"
                    sFERight = "F"
                Case "Appliance"
                    sFERight = "A"
                Case "Raw Side"
                    sFERight = "N"
            End Select
            Select Case frmFEOptions.cboLeftSide.SelectedItem
                Case "Matching"
                    sFELeft = "M"
                Case "Faux"
                    sFELeft = "F"
                Case "Appliance"
                    sFELeft = "A"
                Case "Raw Side"
                    sFELeft = "N"
            End Select
            ' Only sides set to Matching add a finished-end charge, and TH adds nothing here. For
            ' WD with an FE-WD value of 20 and both sides M, 20 * 1.5 is added twice, 60 in all.
            Select Case sDoorMaterial
                Case "TH"
                Case "WG"
                    cPrice = cPrice + rstGet("THERMO-G1") + IIf(sFERight = "M", rstGet("THERMO-FE1"), 0) + IIf(sFELeft = "M", rstGet("THERMO-FE1"), 0)
                Case "RTF"
                    cPrice = cPrice + rstGet("THERMO-G2") + IIf(sFERight = "M", rstGet("THERMO-FE2"), 0) + IIf(sFELeft = "M", rstGet("THERMO-FE2"), 0)
                Case "WD"
                    ' Wood doors with the faux material spec get no finished-end charge, but paint
                    ' and glaze are still added.
                    If sMaterialSpec <> "FAUX - (F)" Then
                        cPrice = cPrice + IIf(sFERight = "M", rstGet("FE-WD") * 1.5, 0) + IIf(sFELeft = "M", rstGet("FE-WD") * 1.5, 0)
                    End If
                    ' Paint and glaze together are priced as the single GLAZEPNT item, not as
                    ' PAINT plus GLAZE.
                    If bAddPaint And bAddGlaze Then
                        cPrice += rstGet("GLAZEPNT")
                    ElseIf bAddPaint Then
                        cPrice += rstGet("PAINT")
                    ElseIf bAddGlaze Then
                        cPrice += rstGet("GLAZE")
                    End If
            End Select
            ' Hinge and drawer extras are added whatever the door material is.
            If sDoorHingeType = "SC" Then cPrice += rstGet("SC")
            If sDrawerType = "FS" Then cPrice += rstGet("FS")
            If sDrawerType = "DT" Then cPrice += rstGet("DT")
            ' The label names the finished sides: N on the left only gives "Right", and N on the
            ' right only gives "Left".
            If sFELeft & sFERight = "NN" Then
                lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "None"
            ElseIf sFELeft = "N" And sFERight <> "N" Then
                lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "Right"
            ElseIf sFELeft <> "N" And sFERight = "N" Then
                lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "Left"
            Else
                lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "Both"
            End If
            ' Only the last two characters are replaced, so the rest of the spec code is kept.
            lstDataList.Rows(e.RowIndex).Cells("lstSpecCode").Value = Utilities.strLeft(sSpecCode, Len(sSpecCode) - 2) & sFELeft & sFERight
            lstDataList.Rows(e.RowIndex).Cells("lstPrice").Value = cPrice
            ' Adding cPrice minus the previous price keeps the subtotal correct without summing
            ' every row again.
            curSubTotal.Text = Format(CDbl(curSubTotal.Text) + (cPrice - cPreviousPrice), "###,##0.00")
            UpdatePricing()
        End If
        Me.Refresh()
        ' The dialog form is disposed on both the confirmed and the cancelled paths.
        frmFEOptions.Dispose()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        frmReport.ShowDialog()
    End Sub

    Private Sub txtFactor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactor.Enter
        ' The pale yellow background marks the box being edited, and SelectAll lets typing replace
        ' the old value. The Leave handler restores white.
        txtFactor.BackColor = Color.FromArgb(255, 250, 150)
        txtFactor.SelectAll()
    End Sub

    Private Sub txtFactor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFactor.KeyDown
        ' Enter confirms the value. Moving focus then also raises Leave, which recalculates again.
        If e.KeyCode = Keys.Enter Then
            txtFactor.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub txtFactor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactor.Leave
        txtFactor.BackColor = Color.White
        UpdatePricing()
    End Sub

    ''' <summary>
    ''' Same highlight-and-recalculate pattern as txtFactor, here for the adjustment amount.
    ''' </summary>
    Private Sub curAdj_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles curAdj.Enter
        curAdj.BackColor = Color.FromArgb(255, 250, 150)
        curAdj.SelectAll()
    End Sub

    Private Sub curAdj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles curAdj.KeyDown
        If e.KeyCode = Keys.Enter Then
            curAdj.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub curAdj_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles curAdj.Leave
        curAdj.BackColor = Color.White
        UpdatePricing()
    End Sub

    ''' <summary>
    ''' Same pattern again, for the tax percentage.
    ''' </summary>
    Private Sub txtTax_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Enter
        txtTax.BackColor = Color.FromArgb(255, 250, 150)
        txtTax.SelectAll()
    End Sub

    Private Sub txtTax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTax.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTax.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub txtTax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Leave
        txtTax.BackColor = Color.White
        UpdatePricing()
    End Sub

    ''' <summary>
    ''' Same pattern again, for the freight amount.
    ''' </summary>
    Private Sub curFreight_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles curFreight.Enter
        curFreight.BackColor = Color.FromArgb(255, 250, 150)
        curFreight.SelectAll()
    End Sub

    Private Sub curFreight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles curFreight.KeyDown
        If e.KeyCode = Keys.Enter Then
            curFreight.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub curFreight_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles curFreight.Leave
        curFreight.BackColor = Color.White
        UpdatePricing()
    End Sub

    Private Sub UpdatePricing()
        ' Empty or non-numeric inputs are reset to zero so that the CDbl calls below get numbers.
        ' A factor of 0 makes the discount the whole subtotal.
        If IsNothing(txtFactor) Or Not IsNumeric(txtFactor.Text) Then txtFactor.Text = "0"
        If IsNothing(txtTax) Or Not IsNumeric(txtTax.Text) Then txtTax.Text = "0"
        If IsNothing(curAdj) Or Not IsNumeric(curAdj.Text) Then curAdj.Text = "0.00"
        If IsNothing(curFreight) Or Not IsNumeric(curFreight.Text) Then curFreight.Text = "0.00"
        ' The factor is the fraction of the subtotal that is charged. A subtotal of 1000 with a
        ' factor of 0.85 gives "(150.00)", which the sums below treat as -150.
        curDiscount.Text = Format(CDbl(curSubTotal.Text) * (1 - CDbl(txtFactor.Text)), "(###,##0.00)")
        ' txtTax is a percentage, so 8 means 8%. CDbl reads the parenthesized discount as negative,
        ' so the tax base is the subtotal less the discount plus the adjustment, as in the total.
        curTax.Text = Format((CDbl(txtTax.Text) / 100) * (CDbl(curSubTotal.Text) + CDbl(curDiscount.Text) + CDbl(curAdj.Text)), "###,##0.00")
        ' Continuing the example with 8% tax, no adjustment and 25 freight: tax is 8% of 850, or
        ' 68, and the total is 1000 - 150 + 0 + 68 + 25 = 943.00.
        curTotal.Text = Format(CDbl(curSubTotal.Text) + CDbl(curDiscount.Text) + CDbl(curAdj.Text) + CDbl(curTax.Text) + CDbl(curFreight.Text), "###,##0.00")
        ' Freight and adjustment are reformatted only after they have been used, so the boxes show
        ' two decimals and thousands separators.
        curFreight.Text = Format(CDbl(curFreight.Text), "###,##0.00")
        curAdj.Text = Format(CDbl(curAdj.Text), "###,##0.00")

    End Sub

End Class
