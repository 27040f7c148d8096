' Builds a quote from a design project held in the XML document xXMLData and prices it against the
' price-list table in rsPriceList. GetInfo finds the catalog whose short name matches, reads its
' door, hinge, drawer and knob features, and then walks its items. For each item it builds a spec
' code, reads the item's price row and extra charges, adds a grid row, and adds to the running
' totals shown on the form. GetItem reads paths relative to the catalog chosen in iCatID, and
' rstGet reads from the price row last stored in rsDataRow, so both depend on state that GetInfo
' sets first. cmdClose saves the header fields to the database and exits.
Imports System.Data.OleDb
Imports System.Xml
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Sub GetInfo(ByVal sCat As String)
        Dim iteration As Integer
        Dim CatalogNodes As XmlNodeList
        Dim NodeItem As XmlNode

        CatalogNodes = xXMLData.SelectNodes("/Project/Design/Catalog")
        ' Resetting these before the scan means that if no catalog matches, iCatID stays 0.
        ' Catalog[0] selects nothing, so the feature count is 0 and the If below skips all
        ' pricing.
        iCatID = 0
        iItemCount = 0

        ' Every catalog is checked, so if more than one short name matches, the last one wins.
        For iteration = 1 To CatalogNodes.Count
            NodeItem = xXMLData.SelectSingleNode("/Project/Design/Catalog[" & iteration & "]/Identification/ShortName")
            If NodeItem.InnerText = sCat Then
                iCatID = iteration
                iItemCount = xXMLData.SelectNodes("/Project/Design/Catalog[" & iteration & "]/Item").Count
            End If
        Next

        Dim FeatureNodes As XmlNodeList
        Dim sNodeName As String

        FeatureNodes = xXMLData.SelectNodes("/Project/Design/Catalog[" & iCatID & "]/FeatureSet/Feature")
        Log("[Style Count]: " & FeatureNodes.Count)


        If iCatID > 0 Then
            bPull = False

            ' Feature codes pick which option fills the door, hinge, drawer and knob fields. Codes
            ' not listed here are ignored.
            For iteration = 1 To FeatureNodes.Count
                sNodeName = "/Project/Design/Catalog[" & iCatID & "]/FeatureSet/Feature[" & iteration & "]"
                xCodeNode = xXMLData.SelectSingleNode(sNodeName & "/Code")
                Log("[FEATURE NODE PATH]: " & sNodeName)
                Log("[Style Code Node]: " & xCodeNode.InnerText)
                Select Case xCodeNode.InnerText
                    Case "8810000"
                        sDoorName = xXMLData.SelectSingleNode(sNodeName & "/Option/Description").InnerText

                        sTemp = xXMLData.SelectSingleNode(sNodeName & "/Option/Code").InnerText
                        ' The option code is expected in the form code/finish.material. For
                        ' "ABC/WHT.MDF", "/" is at 4 and "." is at 8 in a length of 11. That gives
                        ' door code "ABC", material Mid(9, 3) = "MDF", and finish Mid(5, 11-3-3-2)
                        ' = "WHT".
                        sDoorCode = Mid(sTemp, 1, InStr(sTemp, "/") - 1)
                        sDoorMaterial = Mid(sTemp, InStr(sTemp, ".") + 1, Len(sTemp) - InStr(sTemp, "."))
                        sDoorFinish = Mid(sTemp, InStr(sTemp, "/") + 1, Len(sTemp) - Len(sDoorCode) - Len(sDoorMaterial) - 2)

                        ' The first word found in the description decides the spec, checked in
                        ' this order. If none of them is found, sMaterialSpec keeps whatever value
                        ' it already held.
                        If InStr(sDoorName, "Thermofoil") Then
                            sMaterialSpec = "RTF"
                        ElseIf InStr(sDoorName, "Wood Grain") Then
                            sMaterialSpec = "RTF"
                        ElseIf InStr(sDoorName, "Oak") Then
                            sMaterialSpec = "FAUX"
                        ElseIf InStr(sDoorName, "Maple") Then
                            sMaterialSpec = "VENEER"
                        End If

                        bAddGlaze = IIf(InStr(sDoorName, "Glaze"), True, False)
                        bAddPaint = IIf(InStr(sDoorName, "Paint"), True, False)

                        If bAddGlaze Then
                            sFEType = "FE-MTCH"
                        Else
                            sFEType = "FE-FAUX"
                        End If

                    Case "8830000" 'hinge type
                        sDoorHingeType = xXMLData.SelectSingleNode(sNodeName & "/Option/Code").InnerText
                        sDoorHingeName = xXMLData.SelectSingleNode(sNodeName & "/Option/Description").InnerText

                    Case "8840000" 'drawer box type
                        sDrawerType = xXMLData.SelectSingleNode(sNodeName & "/Option/Code").InnerText
                        sDrawerName = xXMLData.SelectSingleNode(sNodeName & "/Option/Description").InnerText

                    Case "8250000" 'knobs
                        bPull = True
                        sPullCode = xXMLData.SelectSingleNode(sNodeName & "/Option/Code").InnerText
                        sPullDesc = xXMLData.SelectSingleNode(sNodeName & "/Option/Description").InnerText

                End Select
            Next

            ' The door code falls back to "XXTH" when no door feature filled it.
            If sDoorCode = "" Then sDoorCode = "XXTH"
            Dim sCabinetType As String
            Dim sClass As String

            For iteration = 1 To iItemCount

                sManufCode = GetItem("Item[" & iteration & "]/ManufCode")

                ' Once any item whose code starts with "FE-F" is seen, VENEER becomes FAUX for
                ' every item after it.
                If sMaterialSpec = "VENEER" And Utilities.strLeft(sManufCode, 4) = "FE-F" Then
                    sMaterialSpec = "FAUX"
                End If

                ' Items whose code GetItem reports as "-1", and items whose code starts with "FE",
                ' are neither priced nor listed.
                If sManufCode <> "-1" And Utilities.strLeft(sManufCode, 2) <> "FE" Then

                    Log("[CODE]: " & sManufCode)
                    bValidItem = True
                    bIsBox = IIf(GetItem("Item[" & iteration & "]/Instance") = "Standard", True, False)
                    bIsAddOn = IIf(GetItem("Item[" & iteration & "]/Instance") = "Attachement", True, False)
                    ' An item counts as modified only when it is a Standard box and IsCustom is
                    ' "1".
                    bIsModif = IIf(bIsBox And GetItem("Item[" & iteration & "]/IsCustom") = "1", True, False)

                    ' Single quotes are doubled so the code can sit inside the quoted
                    ' DataTable.Select filter. The rstGet calls below read columns from the first
                    ' row this returns.
                    rsDataRow = rsPriceList.Tables("tblPriceList").Select("MODEL = '" & sManufCode.Replace("'", "''") & "'")

                    ' GetItem returns "" for a missing node, and converting "" to a number throws,
                    ' so each item needs a Quantity.
                    sRoom = GetItem("Item[" & iteration & "]/Var[@ID=-40]/Value")
                    iQty = CType(GetItem("Item[" & iteration & "]/Quantity"), Integer)
                    sHinge = GetItem("Item[" & iteration & "]/Hinge")
                    sDesc = GetItem("Item[" & iteration & "]/Description")
                    sNote = GetItem("Item[" & iteration & "]/Note")

                    ' An unpriced item is still listed and counted in the subtotal at 9999. The
                    ' per-item totals and item numbering are not advanced for it.
                    If rsDataRow.Count = 0 Then

                        MsgBox("Can't find price for : " & sManufCode, MsgBoxStyle.Critical, "Message")

                        sSpecCode = sManufCode
                        cPrice = 9999
                        lstDataList.Rows.Add(iItem, iQty, sSpecCode, sManufCode, sDesc, sHinge, sFinSide, cPrice, sNote, sRoom, bIsBox, sDrawerType, sDoorHingeType, sDoorCode, sDoorFinish)

                        cPreviousPrice = cPrice
                        sPreviousCode = sManufCode

                        cSubTotal = cSubTotal + cPrice
                    Else

                        ' Each priced item needs a Var 815 value, which CDbl converts below.
                        cPrice = Val(GetItem("Item[" & iteration & "]/PriceQuantity[2]/Value"))
                        sFinSide = GetItem("Item[" & iteration & "]/Var[@ID=549]/Value")

                        cPrice = CDbl(GetItem("Item[" & iteration & "]/Var[@ID=815]/Value"))

                        ' The first letter of the hinge is appended unless the hinge is None or
                        ' Both. For example, "B24" with hinge "Left" becomes "B24L".
                        sSpecCode = sManufCode & IIf(sHinge = "None" Or sHinge = "Both", "", Mid(sHinge, 1, 1))

                        If bIsBox Then

                            ' The finished-side value maps to a two-letter suffix and a side name.
                            ' 1 and 4 give -MN/Left, 2 and 5 give -NM/Right, 3 and 6 give
                            ' -MM/Both, 7 to 9 give the A variants, and 0 gives -NN/None. For
                            ' example, "B24L" with value 3 becomes "B24L-MM".
                            Select Case GetItem("Item[" & iteration & "]/Var[@ID=549]/Value")
                                Case 0
                                    sSpecCode = sSpecCode & "-NN"
                                    sFinSide = "None"
                                Case 1
                                    sSpecCode = sSpecCode & "-MN"
                                    sFinSide = "Left"
                                Case 2
                                    sSpecCode = sSpecCode & "-NM"
                                    sFinSide = "Right"
                                Case 3
                                    sSpecCode = sSpecCode & "-MM"
                                    sFinSide = "Both"
                                Case 4
                                    sSpecCode = sSpecCode & "-MN"
                                    sFinSide = "Left"
                                Case 5
                                    sSpecCode = sSpecCode & "-NM"
                                    sFinSide = "Right"
                                Case 6
                                    sSpecCode = sSpecCode & "-MM"
                                    sFinSide = "Both"
                                Case 7
                                    sSpecCode = sSpecCode & "-AN"
                                    sFinSide = "Left"
                                Case 8
                                    sSpecCode = sSpecCode & "-NA"
                                    sFinSide = "Right"
                                Case 9
                                    sSpecCode = sSpecCode & "-AA"
                                    sFinSide = "Both"
                            End Select

                            ' This keeps only the suffix letters, for example "MM" from "B24L-MM".
                            sInternalFinSide = strRight(sSpecCode, 2)

                            ' Only boxes add to the lineal total, using the Var 0 value passed
                            ' through mm2Inches.
                            iLFTotal = iLFTotal + mm2Inches(GetItem("Item[" & iteration & "]/Var[@ID=0]/Value"))
                        Else
                            sInternalFinSide = ""
                            cFEPrice = 0
                        End If

                        ' Surcharges are read from the price row's column named by the option
                        ' code. For example, drawer type "DB1" adds that row's "DB1" cell, and an
                        ' empty cell adds 0 through rstGet. The hinge surcharge applies only for
                        ' type "SC".
                        If sDoorHingeType = "SC" Then
                            cPrice = cPrice + rstGet(sDoorHingeType)
                        End If

                        If sDrawerType <> "" Then
                            cPrice = cPrice + rstGet(sDrawerType)
                        End If

                        sCabinetType = Trim(rsDataRow(0).Item("Type").ToString)

                        ' The price-list type adjusts the spec code. CAB keeps it as built, Access
                        ' and Facia append the door finish, and Access UF and PARTS revert to the
                        ' bare manufacturer code, dropping the hinge and side suffixes.
                        Select Case sCabinetType
                            Case "CAB"

                            Case "Access", "Facia"
                                sSpecCode = sSpecCode & "-" & sDoorFinish

                            Case "Access UF", "PARTS"
                                sSpecCode = sManufCode

                        End Select

                        sClass = GetItem("Item[" & iteration & "]/Class")
                        ' For classes 821 to 823, an item stays valid only when EOType is "4".
                        ' Items of any other class keep the True set earlier.
                        Select Case sClass
                            Case 821
                                If GetItem("Item[" & iteration & "]/EOType") = "4" Then
                                    bValidItem = True
                                Else
                                    bValidItem = False
                                End If
                            Case 822
                                If GetItem("Item[" & iteration & "]/EOType") = "4" Then
                                    bValidItem = True
                                Else
                                    bValidItem = False
                                End If


                            Case 823
                                If GetItem("Item[" & iteration & "]/EOType") = "4" Then
                                    bValidItem = True
                                Else
                                    bValidItem = False
                                End If


                        End Select

                        ' This runs after the spec code is built, so for non-Standard instances
                        ' only the hinge and finished-side columns of the row change.
                        If GetItem("Item[" & iteration & "]/Instance") <> "Standard" Then
                            sHinge = ""
                            sFinSide = "-"
                        End If

                        If bValidItem Then

                            frmDetails.Label1.Text = "Spec Code : " & sSpecCode
                            frmDetails.Refresh()
                            ' Standard items take the next whole number and restart the add-on
                            ' count. Add-ons hang off the previous number. For example, after item
                            ' 2, iItemNum is 3, and two add-ons become "2.1" and "2.2".
                            If bIsAddOn Then
                                iItem = CType(iItemNum - 1, String) & "." & iAddOnNum
                                iAddOnNum = iAddOnNum + 1
                            Else
                                iItem = iItemNum
                                iAddOnNum = 1
                                iItemNum = iItemNum + 1
                            End If

                            lstDataList.Rows.Add(iItem, iQty, sSpecCode, sManufCode, sDesc, sHinge, sFinSide, cPrice, sNote, sRoom, bIsBox, sDrawerType, sDoorHingeType, sDoorCode, sDoorFinish)
                            cPreviousPrice = cPrice
                            sPreviousCode = sManufCode

                            ' Each total adds the matching column of the item's price row. A blank
                            ' cell adds 0.
                            iCubeTotal = iCubeTotal + rstGet("CUBE")
                            iPullCount = iPullCount + rstGet("Knobs")
                            iDoorCount = iDoorCount + rstGet("Doors")
                            iDrawerCount = iDrawerCount + rstGet("Drawers")
                            iRolloutCount = iRolloutCount + rstGet("Rollouts")
                            iShipCredits = iShipCredits + rstGet("SHIP_CR")
                            iCabCount = iCabCount + rstGet("SHIP_CR")
                            iPieceCredits = iPieceCredits + rstGet("Piece_CR")
                            iSITTotal = iSITTotal + rstGet("SIT")
                            iHingeCount = iHingeCount + rstGet("HINGES")
                            iFSFTotal = iFSFTotal + rstGet("FSF")
                            iWeight = iWeight + rstGet("Weight")
                            cSubTotal = cSubTotal + cPrice
                            Log("[CPRICE]: " & cPrice)
                        End If
                    End If
                End If
            Next

            If bPull Then
                ' rsDataRow is replaced by the knob's own row, so rstGet below reads the knob
                ' entry rather than the last item.
                rsDataRow = rsPriceList.Tables("tblPriceList").Select("MODEL = '" & sPullCode.Replace("'", "''") & "'")

                ' The knob line is the unit price times the knob count. A knob missing from the
                ' price list is told and listed at the placeholder price, as an item is.
                If rsDataRow.Count = 0 Then
                    MsgBox("Can't find price for : " & sPullCode, MsgBoxStyle.Critical, "Message")
                    cPrice = 9999
                Else
                    cPrice = rstGet("XXTH") * iPullCount
                End If
                cSubTotal = cSubTotal + cPrice
                ' The knob line is numbered one past the last item. Its quantity is the knob count
                ' summed from every valid item.
                lstDataList.Rows.Add(iItem + 1, iPullCount, sPullCode, sPullCode, sPullDesc, "", "", cPrice, "", sRoom, "0", "", "", sDoorCode, sDoorFinish)


            End If


            txtDoorCount.Text = iDoorCount
            txtDrawerCount.Text = iDrawerCount
            txtRollouts.Text = iRolloutCount
            txtKnobs.Text = iPullCount
            txtHinge.Text = iHingeCount
            txtDelivery.Text = iShipCredits
            txtWeight.Text = iWeight
            txtCube.Text = iCubeTotal
            txtLineal.Text = iLFTotal
            txtPC.Text = iPieceCredits
            txtSIT.Text = iSITTotal
            txtFSF.Text = iFSFTotal
            ' The subtotal is formatted with thousands separators and two decimals, for example
            ' 12345.5 becomes "12,345.50".
            curSubTotal.Text = Format(cSubTotal, "###,##0.00")


            UpdatePricing()
        End If
    End Sub

    ''' <summary>
    ''' Returns a column of the first row in rsDataRow as a Double, with a blank cell giving 0.
    ''' Callers must first have stored a lookup with at least one row, because row 0 is read without
    ''' a check.
    ''' </summary>
    Private Function rstGet(ByVal sString As String) As Double
        Dim sTemp As String
        sTemp = rsDataRow(0).Item(sString).ToString

        If sTemp = "" Then
            rstGet = 0
        Else
            rstGet = CType(sTemp, Double)
        End If

    End Function


    ''' <summary>
    ''' Looks at item iID's ChildID entries and finds each child item whose ID attribute is "IDI-1-"
    ''' plus that child number. Whenever a child's code starts with "FE", the result becomes its
    ''' fourth character, so "FE-F…" gives "F". The last such child wins, and the result is "N" when
    ''' none is found.
    ''' </summary>
    Private Function GetFECode(ByVal iID As Integer)
        Dim iteration As Integer
        Dim itemCount As Integer
        Dim sFECode As String
        Dim sItemNum As String

        sItemNum = ""
        sFECode = ""

        itemCount = xXMLData.SelectNodes("/Project/Design/Catalog[" & iCatID & "]/Item[" & iID & "]/ChildID").Count
        GetFECode = "N"

        For iteration = 1 To itemCount
            sItemNum = xXMLData.SelectSingleNode("/Project/Design/Catalog[" & iCatID & "]/Item[" & iID & "]/ChildID[" & iteration & "]").InnerText
            sFECode = xXMLData.SelectSingleNode("/Project/Design/Catalog[" & iCatID & "]/Item[@ID='IDI-1-" & sItemNum & "']/ManufCode").InnerText
            If strLeft(sFECode, 2) = "FE" Then
                GetFECode = Mid(sFECode, 4, 1)
            End If

        Next iteration

    End Function

    ''' <summary>
    ''' Paths are relative to the catalog in iCatID, so GetInfo must have set it first. A node that
    ''' is not found gives "" rather than Nothing.
    ''' </summary>
    Private Function GetItem(ByVal sNodeLabel As String) As String
        Dim NodeItem As XmlNode

        NodeItem = xXMLData.SelectSingleNode("/Project/Design/Catalog[" & iCatID & "]/" & sNodeLabel)

        If IsNothing(NodeItem) Then
            GetItem = ""
        Else
            GetItem = NodeItem.InnerText
        End If

    End Function

    ''' <summary>
    ''' The path does not index Catalog, so the first matching node in document order across all
    ''' catalogs is used. A node that is not found gives "".
    ''' </summary>
    Private Function GetCatalogNodeData(ByVal sNodeLabel As String, iIdentificationIndex As Integer, iItemNum As Integer) As String
        Dim NodeItem As XmlNode

        NodeItem = xXMLData.SelectSingleNode("/Project/Design/Catalog/Identification[" & iIdentificationIndex & "]/Item[" & iItemNum & "]")

        If IsNothing(NodeItem) Then
            GetCatalogNodeData = ""
        Else
            GetCatalogNodeData = NodeItem.InnerText
        End If

    End Function

    ''' <summary>
    ''' A node that is missing, or a selection that throws, shows a message, logs the path and calls
    ''' Application.Exit. Exit returns to the caller, so the function still returns NodeItem, which
    ''' may be Nothing.
    ''' </summary>
    Private Function GetValidNode(ByVal sNodePath As String) As XmlNode
        Dim NodeItem As XmlNode

        NodeItem = xXMLData.SelectSingleNode(sNodePath)

        Try
            NodeItem = xXMLData.SelectSingleNode(sNodePath)

            If IsNothing(NodeItem) Then
                MsgBox("Error getting XML information (empty). OK will exit. " & vbCrLf & sNodePath, MsgBoxStyle.OkOnly, "Error")
                Log("[XMLError]: " & sNodePath)
                Application.Exit()
            End If

        Catch

            MsgBox("Error getting XML information. OK will exit. " & vbCrLf & sNodePath, MsgBoxStyle.OkOnly, "Error")
            Log("[XMLError]: " & sNodePath)
            Application.Exit()
        End Try


        GetValidNode = NodeItem

    End Function



    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' The table is emptied first, so it only ever holds the single row written next.
        dbComm = New OleDbCommand("DELETE * FROM tblSavedData", dbConn)
        dbComm.ExecuteNonQuery()

        ' OleDb binds "?" parameters by position and the INSERT names no columns. The order of the
        ' AddWithValue calls must therefore match the table's column order.
        dbComm = New OleDbCommand("INSERT INTO tblSavedData VALUES (?,?,?,?,?,?,?,?,?,?,?)", dbConn)
        dbComm.Parameters.AddWithValue("?", txtPONum.Text)
        dbComm.Parameters.AddWithValue("?", txtAccountNum.Text)
        dbComm.Parameters.AddWithValue("?", txtAccountName.Text)
        dbComm.Parameters.AddWithValue("?", txtShipTo.Text)
        dbComm.Parameters.AddWithValue("?", txtBuilder.Text)
        dbComm.Parameters.AddWithValue("?", txtProjectNum.Text)
        dbComm.Parameters.AddWithValue("?", txtSalesPerson.Text)
        dbComm.Parameters.AddWithValue("?", txtEmail.Text)
        dbComm.Parameters.AddWithValue("?", txtProject.Text)
        dbComm.Parameters.AddWithValue("?", txtLot.Text)
        ' A path that is Nothing is stored as an empty string.
        dbComm.Parameters.AddWithValue("?", If(sFilePath, ""))
        dbComm.ExecuteNonQuery()

        dbComm.Dispose()
        dbConn.Close()

        rsPriceList = Nothing

        daPriceList.Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Debug.Print only writes to the debug output in builds where DEBUG is defined.
    ''' </summary>
    Public Sub Log(ByVal Data As String)
        Debug.Print(Data)
    End Sub

End Class
