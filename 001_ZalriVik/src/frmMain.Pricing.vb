' Keeps the order form's pricing current and saves its header fields when the form closes. A click
' on a row's finished-end cell opens a modal options dialog. The row's price is then rebuilt from
' tblPriceList through rstGet, its spec code and finished-end label are rewritten, and
' UpdatePricing recalculates the totals. The factor, tax, adjustment and freight boxes call
' UpdatePricing whenever they lose focus or Enter is pressed in them. The pricing code shares
' form-level state: rsDataRow, cPrice and settings such as sDoorMaterial, bAddPaint and
' sDrawerType, which this code only reads.
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb

Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Late-bound object whose clsTTProject member gets two flags on close, so it must hold an
    ''' object before cmdClose runs or that step fails.
    ''' </summary>
    Dim xObject As Object


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        ' Clearing the table first means tblSavedData holds only the record inserted below.
        dbComm = New OleDb.OleDbCommand("DELETE * FROM tblSavedData", dbConn)
        dbComm.ExecuteNonQuery() 'Execute it

        ' Eleven placeholders match the eleven values below, in the table's column order.
        dbComm = New OleDb.OleDbCommand("INSERT INTO tblSavedData VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", dbConn)
        For Each sValue As String In New String() {txtPONum.Text, _
                        txtAccountNum.Text, txtAccountName.Text, txtShipTo.Text, _
                        txtBuilder.Text, txtProjectNum.Text, txtSalesPerson.Text, _
                        txtEmail.Text, txtProject.Text, txtLot.Text, _
                        sFilePath}
            ' OleDb binds "?" parameters by position, not by name, so the array order decides the
            ' column each value lands in. A Nothing value such as an unset sFilePath is stored as
            ' an empty string.
            dbComm.Parameters.AddWithValue("?", If(sValue, ""))
        Next
        dbComm.ExecuteNonQuery()

        dbComm.Dispose() 'Release command
        ' The connection is closed only after both commands have run. Nothing after this point
        ' uses it.
        dbConn.Close() 'Close database
        rsPriceList = Nothing
        daPriceList.Dispose()

        xObject.clsTTProject.ReportIsAlive = False 'Report window closed
        xObject.clsTTProject.Unlock2020 = True

        Application.Exit() 'Close program
    End Sub
    ''' <summary>
    ''' Reads one value from a comma-separated "name=value" list. For example, GetData("B",
    ''' "A=1,B=22") searches "A=1,B=22,", finds B at 5, "=" at 6 and the comma at 9, and returns
    ''' Mid(s, 7, 2) = "22". The match is the first substring hit, so a name that also appears
    ''' inside an earlier name returns the wrong field. The field must be present, because a zero
    ''' vpos is not a valid InStr start.
    ''' </summary>
    Function GetData(ByVal strValue As String, ByVal strInString As String) As String
        Dim lpos As Integer
        Dim ipos As Integer
        Dim vpos As Integer

        ' The trailing comma gives the last value a terminator to stop at.
        strInString = strInString & ","

        vpos = InStr(1, strInString, strValue) 'Look for field
        lpos = InStr(vpos, strInString, "=") 'Look for equals sign after field name
        ipos = InStr(lpos, strInString, ",") 'Extract value until comma

        Return Mid(strInString, lpos + 1, ipos - lpos - 1)

    End Function

    ''' <summary>
    ''' Returns column sString of the first row found by the last Select into rsDataRow, or 0 when
    ''' no model matched.
    ''' </summary>
    Private Function rstGet(ByVal sString As String) As Double

        If rsDataRow.Length = 0 Then
            rstGet = 0
        Else
            rstGet = CDbl(rsDataRow(0).Item(sString).ToString)
        End If

    End Function
    Private Sub UpdatePricing()
        Dim i As Integer

        ' Blank or non-numeric entries are reset so the CDbl calls below cannot fail.
        If IsNothing(txtFactor) Or Not IsNumeric(txtFactor.Text) Then txtFactor.Text = "0"
        If IsNothing(txtTax) Or Not IsNumeric(txtTax.Text) Then txtTax.Text = "0"
        If IsNothing(curAdj) Or Not IsNumeric(curAdj.Text) Then curAdj.Text = "0.00"
        If IsNothing(curFreight) Or Not IsNumeric(curFreight.Text) Then curFreight.Text = "0.00"

        ' The subtotal is the sum of every grid row's lstPrice, so an empty grid gives 0.00.
        cPrice = 0
        For i = 0 To lstDataList.RowCount - 1
            cPrice = cPrice + CDbl(lstDataList.Rows(i).Cells("lstPrice").Value)
        Next

        curSubTotal.Text = Format(cPrice, "###,##0.00")
        ' The factor is a price multiplier, and the discount is the remainder. A subtotal of
        ' 1,000.00 with factor 0.8 gives "(200.00)". A factor of 0, the default when the box is
        ' blank, discounts the whole subtotal.
        curDiscount.Text = Format(CDbl(curSubTotal.Text) * (1 - CDbl(txtFactor.Text)), "(###,##0.00)")
        ' The tax rate is entered as a percent, so 8 on a taxable amount of 1,000.00 gives 80.00.
        ' The subtotal is read back from its rounded text, so every amount here uses the
        ' two-decimal value. CDbl reads the parenthesized discount as negative, so the taxable
        ' amount is the subtotal less the discount plus the adjustment, as in the total.
        curTax.Text = Format(CDbl(txtTax.Text) / 100 * (CDbl(curSubTotal.Text) + CDbl(curDiscount.Text) + CDbl(curAdj.Text)), "###,##0.00")
        ' Freight and adjustment are rewritten as formatted two-decimal text, so what the user
        ' sees matches what is added.
        curFreight.Text = Format(CDbl(curFreight.Text), "###,##0.00")
        curAdj.Text = Format(CDbl(curAdj.Text), "###,##0.00")
        ' Example: subtotal 1,000.00, discount (200.00), adjustment 0, tax 64.00 (8%) and freight
        ' 25.00 give 889.00.
        curTotal.Text = Format(CDbl(curSubTotal.Text) + CDbl(curDiscount.Text) + CDbl(curAdj.Text) + CDbl(curTax.Text) + CDbl(curFreight.Text), "###,##0.00")
    End Sub
    Private Sub lstDataList_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDataList.CellClick

        Dim iCheck As Integer
        Dim sLeftSide As String
        Dim sRightSide As String

        Dim sDoorCode As String
        Dim sDoorFinish As String
        Dim sSpecCode As String

        ' Only clicks on a data row's lstFE cell go further. RowIndex -1 is the header.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = lstDataList.Columns("lstFE").Index Then iCheck = 0 Else iCheck = 1

        If iCheck = 0 Then

            If lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "-" Then
                MsgBox("No finished ends options for this item", MsgBoxStyle.OkOnly, "Message")
            Else

                ' The last two characters of the spec code are the left and right finished-end
                ' codes. For "ABC12MN", left is "M" and right is "N".
                sSpecCode = CStr(lstDataList.Rows(e.RowIndex).Cells("lstSpecCode").Value)
                sRightSide = Mid(sSpecCode, Len(sSpecCode), 1)
                sLeftSide = Mid(sSpecCode, Len(sSpecCode) - 1, 1)

                sDoorCode = lstDataList.Rows(e.RowIndex).Cells("lstDoorCode").Value.ToString
                sDoorFinish = lstDataList.Rows(e.RowIndex).Cells("lstDoorFinish").Value.ToString

                'Get defaults from data list
                Select Case sRightSide
                    ' A code other than M, A or N leaves the combo's current text in place.
                    Case "M" : frmFEOptions.cboRightSide.Text = "Matching"
                    Case "A" : frmFEOptions.cboRightSide.Text = "Appliance"
                    Case "N" : frmFEOptions.cboRightSide.Text = "Raw Side"
                End Select

                Select Case sLeftSide
                    Case "M" : frmFEOptions.cboLeftSide.Text = "Matching"
                    Case "A" : frmFEOptions.cboLeftSide.Text = "Appliance"
                    Case "N" : frmFEOptions.cboLeftSide.Text = "Raw Side"
                End Select

                frmFEOptions.lblCode.Text = "Current Spec Code : " & lstDataList.Rows(e.RowIndex).Cells("lstSpecCode").Value
                frmFEOptions.ShowDialog()

                If frmFEOptions.DialogResult = Windows.Forms.DialogResult.OK Then

                    ' Stores the matching price-list row in rsDataRow, which every rstGet call
                    ' below reads.
                    rsDataRow = rsPriceList.Tables("tblPriceList").Select("MODEL = '" & lstDataList.Rows(e.RowIndex).Cells("lstManufCode").Value & "'")
                    cPreviousPrice = CDbl(lstDataList.Rows(e.RowIndex).Cells("lstPrice").Value)
                    ' The price is rebuilt from the base column named by the door code rather than
                    ' adjusted from the old price. Every surcharge below must therefore be added
                    ' again each time.
                    cPrice = rstGet(sDoorCode)

                    'The finished end price for the selected option needs to be added
                    Select Case frmFEOptions.cboRightSide.SelectedItem 'Match this value with the hidden value setting in the form
                        ' If nothing is selected, the side keeps the code parsed from the spec
                        ' code.
                        Case "Matching" : sRightSide = "M"
                        Case "Appliance" : sRightSide = "A"
                        Case "Raw Side" : sRightSide = "N"
                    End Select

                    Select Case frmFEOptions.cboLeftSide.SelectedItem 'Match this value with the hidden value setting in the form
                        Case "Matching" : sLeftSide = "M"
                        Case "Appliance" : sLeftSide = "A"
                        Case "Raw Side" : sLeftSide = "N"
                    End Select

                    ' Finished-end surcharges apply only to sides set to "M". "TH" adds nothing,
                    ' and an "A" side adds no charge under any material.
                    Select Case sDoorMaterial
                        Case "TH"
                        Case "WG"
                            cPrice = cPrice + rstGet("THERMO-G1") + IIf(sRightSide = "M", rstGet("THERMO-FE1"), 0) + IIf(sLeftSide = "M", rstGet("THERMO-FE1"), 0)
                        Case "RTF"
                            cPrice = cPrice + rstGet("THERMO-G2") + IIf(sRightSide = "M", rstGet("THERMO-FE2"), 0) + IIf(sLeftSide = "M", rstGet("THERMO-FE2"), 0)
                        Case "WD"
                            If sMaterialSpec <> "FAUX - (F)" Then
                                ' Each matching side costs 1.5 times FE-WD, so FE-WD at 40.00 with
                                ' both sides matching adds 120.00. The faux material spec gets no
                                ' finished-end charge.
                                cPrice = cPrice + IIf(sRightSide = "M", rstGet("FE-WD") * 1.5, 0) + IIf(sLeftSide = "M", rstGet("FE-WD") * 1.5, 0)
                            End If

                            'The paint/glaze price needs to be added if it is selected
                            If bAddPaint And bAddGlaze Then 'Process Paint
                                ' Paint plus glaze is priced as the single GLAZEPNT item, not as
                                ' the sum of PAINT and GLAZE.
                                cPrice = cPrice + rstGet("GLAZEPNT")
                            ElseIf bAddPaint Then
                                cPrice = cPrice + rstGet("PAINT")
                            ElseIf bAddGlaze Then
                                cPrice = cPrice + rstGet("GLAZE")
                            End If
                    End Select

                    'so do we add the pullup to hinge type value if we selected self-closing?
                    If sDoorHingeType = "SC" Then
                        ' Hinge and drawer charges apply to every material.
                        cPrice = cPrice + rstGet("SC") 'Self closing hinge
                    End If

                    ' sDrawerType holds one value, so at most one of FS and DT is added.
                    If sDrawerType = "FS" Then
                        cPrice = cPrice + rstGet("FS")
                    End If

                    If sDrawerType = "DT" Then
                        cPrice = cPrice + rstGet("DT")
                    End If

                    'Finally the Material label in the data list needs to be updated to reflect the finished ends added
                    If sLeftSide & sRightSide = "NN" Then 'They canceled the fe option so report back the NO FINISHED ENDS added to the material
                        ' "A" counts as a finished end here, so only "N" on a side reports that
                        ' side as unfinished.
                        lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "None"
                    ElseIf sLeftSide = "N" And sRightSide <> "N" Then 'Right side uses FE
                        lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "Right"
                    ElseIf sLeftSide <> "N" And sRightSide = "N" Then 'Left side uses FE
                        lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "Left"
                    Else 'Both sides use FE
                        lstDataList.Rows(e.RowIndex).Cells("lstFE").Value = "Both"
                    End If

                    'Update spec code & price
                    lstDataList.Rows(e.RowIndex).Cells("lstSpecCode").Value = Utilities.strLeft(sSpecCode, Len(sSpecCode) - 2) & sLeftSide & sRightSide
                    ' UpdatePricing sums this cell, so the new value must be stored before that
                    ' call.
                    lstDataList.Rows(e.RowIndex).Cells("lstPrice").Value = cPrice

                    'Must update data row to reflect current pricing selected for all update to individual and total cells
                    UpdatePricing()

                End If

                Me.Refresh()
                ' The dialog is disposed whether it was accepted or cancelled.
                frmFEOptions.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the report modally, so this form waits until it closes.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        frmReport.ShowDialog()
    End Sub

    ''' <summary>
    ''' The box is highlighted while it has focus, and its text is selected so typing replaces it.
    ''' </summary>
    Private Sub txtFactor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactor.Enter
        txtFactor.BackColor = Color.FromArgb(255, 250, 150)
        txtFactor.SelectAll()
    End Sub

    Private Sub txtFactor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactor.Leave
        txtFactor.BackColor = Color.White
        UpdatePricing()
    End Sub
    ''' <summary>
    ''' Enter recalculates and moves focus on. The resulting Leave recalculates again, and that
    ''' second pass gives the same figures.
    ''' </summary>
    Private Sub txtFactor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFactor.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFactor.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Same highlight, recalculate and advance pattern as the factor box.
    ''' </summary>
    Private Sub curAdj_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles curAdj.Enter
        curAdj.BackColor = Color.FromArgb(255, 250, 150)
        curAdj.SelectAll()
    End Sub

    Private Sub curAdj_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles curAdj.Leave
        curAdj.BackColor = Color.White
        UpdatePricing()
    End Sub
    Private Sub curAdj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles curAdj.KeyDown
        If e.KeyCode = Keys.Enter Then
            curAdj.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the tax rate, which UpdatePricing reads as a percent.
    ''' </summary>
    Private Sub txtTax_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Enter
        txtTax.BackColor = Color.FromArgb(255, 250, 150)
        txtTax.SelectAll()
    End Sub

    Private Sub txtTax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Leave
        txtTax.BackColor = Color.White
        UpdatePricing()
    End Sub
    Private Sub txtTax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTax.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTax.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for freight, which is added to the total untaxed.
    ''' </summary>
    Private Sub curFreight_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles curFreight.Enter
        curFreight.BackColor = Color.FromArgb(255, 250, 150)
        curFreight.SelectAll()
    End Sub

    Private Sub curFreight_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles curFreight.Leave
        curFreight.BackColor = Color.White
        UpdatePricing()
    End Sub
    Private Sub curFreight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles curFreight.KeyDown
        If e.KeyCode = Keys.Enter Then
            curFreight.BackColor = Color.White
            UpdatePricing()
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
End Class
