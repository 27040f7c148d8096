' Loads a cabinet order into the main form at startup and builds its priced item list from two
' catalogs. The Load handler checks the registry-derived paths, opens the report database under
' the first catalog's folder and fills the price list, and only then calls GetInfo once per
' catalog, because GetInfo looks up every listed item in that price list. GetInfo clears its door,
' hinge and drawer fields on each call but adds to form-level totals, so the counts shown after
' the second call cover both catalogs. Saved customer fields are read last over the same
' connection, which is not closed here.
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the order: the 20-20 project object, the design name the host hands the report on
    ''' the command line ("DesignName=...,..."), the price list, both catalogs' items, then the
    ''' saved customer data.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetRegValue has told the user of a missing value ("NA"); its exit request came before the
        ' message loop started, so it is made again here.
        If str2020Path = "NA" Or strCatDBPath = "NA" Or strDataPath = "NA" Then
            Application.Exit()
            Exit Sub
        End If

        ' Index 1 is used twice: it is the first catalog passed to GetInfo, and it names the
        ' folder that holds the report database.
        strManufCatName(1) = "IXRORIO1215A"
        strManufCatName(2) = "IXRORIO1215B"

        ' Excel is treated as installed when its CurVer key exists under HKEY_CLASSES_ROOT.
        If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Excel.Application\CurVer", False) Is Nothing Then
            ' The same result is kept in bExcel next to the button state.
            btnExport.Enabled = False
            bExcel = False
        Else
            btnExport.Enabled = True
            bExcel = True
        End If

        xObject = CreateObject("xObject.Application")
        ' Command() gives the whole command-line string, and GetData is handed the key name
        ' together with that string.
        sDesignName = GetData("DesignName", Command())

        ' Makes the later concatenation valid whether or not the registry path ends in a
        ' backslash, so "C:\Cat" becomes "C:\Cat\" before the catalog folder and
        ' "\Report\ReportDB.mdb" are appended.
        If Utilities.strRight(strCatDBPath, 1) <> "\" Then
            strCatDBPath = strCatDBPath & "\"
        End If
        dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source ='" & strCatDBPath & strManufCatName(1) & "\Report\ReportDB.mdb'"
        dbConn.Open()

        ' The price list has to be filled before either GetInfo call, since GetInfo selects each
        ' item's price row from rsPriceList.
        daPriceList = New OleDbDataAdapter("SELECT * FROM tblPriceList", dbConn)
        daPriceList.Fill(rsPriceList, "tblPriceList")

        ' The material spec box is set by GetInfo from the first door it finds.
        GetInfo(strManufCatName(1))
        ' Copied right after each call because the next GetInfo clears sDoorName, sDoorHingeName
        ' and sDrawerName.
        txtDoor1Name.Text = sDoorName
        txtDoor1Hinge.Text = sDoorHingeName
        txtDrawer1Guide.Text = sDrawerName

        GetInfo(strManufCatName(2))
        txtDoor2Name.Text = sDoorName
        txtDoor2Hinge.Text = sDoorHingeName
        txtDrawer2Guide.Text = sDrawerName

        daDataAdapter = New OleDbDataAdapter("SELECT * FROM tblSavedData", dbConn)
        daDataAdapter.Fill(rsRecordSet, "tblSavedData")
        ' Only the first saved row is used. With no rows, the text boxes keep their designer
        ' values and sFilePath is left as it was.
        If rsRecordSet.Tables("tblSavedData").Rows.Count > 0 Then
            txtPONum.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("PO").ToString
            txtAccountNum.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("AccNum").ToString
            txtAccountName.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("AccName").ToString
            txtShipTo.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("ShipTo").ToString
            txtBuilder.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("Builder").ToString
            txtProjectNum.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("ProjectNum").ToString
            txtSalesPerson.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("SalesPerson").ToString
            txtEmail.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("Email").ToString
            txtProject.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("Project").ToString
            txtLot.Text = rsRecordSet.Tables("tblSavedData").Rows(0)("Lot").ToString
            sFilePath = rsRecordSet.Tables("tblSavedData").Rows(0)("LastSavePath").ToString
            ' A saved row with an empty LastSavePath falls back to a folder under the user
            ' profile.
            If String.IsNullOrEmpty(sFilePath) = True Then
                sFilePath = Environ("USERPROFILE") & "\My Documents\Dealer 2020 Exports"
            End If
        End If
        ' Empties the shared dataset's rows once they have been copied into the form. The adapter
        ' is disposed, but dbConn stays open.
        rsRecordSet.Clear()
        daDataAdapter.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the design items for sCat in two passes. The first pass finds the door style and the
    ''' hinge and drawer types; the second prices and lists every orderable item. Totals are
    ''' form-level fields that are added to here, not reset.
    ''' </summary>
    Private Sub GetInfo(ByVal sCat As String)
        Dim myItem As Object
        Dim iCnt As Integer
        Dim i As Integer
        Dim X As Integer

        i = 1
        X = 1

        iCnt = 0

        ' Loads sCat's items so that GetItemInfoByIndex can walk them from index 1. Both passes
        ' stop at the first index that returns Nothing.
        xDesExt.ExtractFromActiveDoc(sCat, 549)

        ' Cleared so values from the previous catalog's call do not carry over. txtMaterialSpec is
        ' not cleared, so a door name that matches none of the words below keeps the earlier text.
        sDoorName = ""
        sDoorCode = ""
        sDoorMaterial = ""
        sDoorFinish = ""
        sDrawerType = ""
        sDoorHingeName = ""
        sDoorHingeType = ""
        sDrawerName = ""
        bPull = False

        iCnt = 1

        myItem = xDesExt.GetItemInfoByIndex(iCnt)

        Do While Not IsNothing(myItem)
            ' The hinge and drawer types are found here, so their surcharges apply to every item
            ' wherever they stand in index order.
            If myItem.Cabcode = "8830000" Then sDoorHingeType = myItem.Manufcode
            If myItem.Cabcode = "8840000" Then sDrawerType = myItem.Manufcode
            ' Only the first door item counts.
            If myItem.Cabcode = "8810000" And sDoorCode = "" Then
                sDoorName = myItem.Description
                sTemp = myItem.UserCode
                ' For a UserCode such as "ABC/XY.WD": "/" is at position 4, so the code is "ABC".
                ' "." is at 7 of 9, so the material is Mid(s, 8, 2) = "WD". The finish is Mid(s,
                ' 5, 9-3-2-2) = "XY".
                sDoorCode = Mid(sTemp, 1, InStr(sTemp, "/") - 1)
                sDoorMaterial = Mid(sTemp, InStr(sTemp, ".") + 1, Len(sTemp) - InStr(sTemp, "."))
                sDoorFinish = Mid(sTemp, InStr(sTemp, "/") + 1, Len(sTemp) - Len(sDoorCode) - Len(sDoorMaterial) - 2)
                ' The first matching word wins in this order: Thermofoil and Wood Grain give RTF,
                ' then Oak gives FAUX, then Maple gives VENEER.
                If InStr(sDoorName, "Thermofoil") <> 0 Then
                    txtMaterialSpec.Text = "RTF"
                ElseIf InStr(sDoorName, "Wood Grain") <> 0 Then
                    txtMaterialSpec.Text = "RTF"
                ElseIf InStr(sDoorName, "Oak") <> 0 Then
                    txtMaterialSpec.Text = "FAUX"
                ElseIf InStr(sDoorName, "Maple") <> 0 Then
                    txtMaterialSpec.Text = "VENEER"
                End If
                ' A glazed door picks FE-MTCH, which the WD case at the end turns into VENEER.
                bAddGlaze = IIf(InStr(sDoorName, "Glaze") <> 0, True, False)
                bAddPaint = IIf(InStr(sDoorName, "Paint") <> 0, True, False)
                If bAddGlaze Then
                    sFEType = "FE-MTCH"
                Else
                    sFEType = "FE-FAUX"
                End If
            End If
            iCnt += 1
            myItem = xDesExt.GetItemInfoByIndex(iCnt)
        Loop
        ' When the catalog has no door item, the code is "XXTH". This value goes into every listed
        ' row's door-code column.
        If sDoorCode = "" Then
            sDoorCode = "XXTH"
        End If
        ' Hinge and drawer items set their names during this pass.
        iCnt = 1
        myItem = xDesExt.GetItemInfoByIndex(iCnt)
        Do While Not IsNothing(myItem)
            ' Every item starts as valid and as a box. Only cab codes that match none of the cases
            ' below stay boxes, which means they add to the lineal total and carry an internal
            ' finished side.
            bValidItem = True
            bIsBox = True

            With myItem
                sManufCode = .Manufcode
                Select Case .Cabcode
                    Case "8810000" 'door
                        bValidItem = False
                        bIsBox = False
                    Case "8830000" 'hinge
                        sDoorHingeType = .Manufcode
                        sDoorHingeName = .Description
                        bValidItem = False
                        bIsBox = False
                    Case "8840000" 'drawer
                        sDrawerType = .manufCode
                        sDrawerName = .Description
                        bValidItem = False
                        bIsBox = False
                    Case "8210000"
                        ' Items of these three codes are listed only when they carry a non-zero
                        ' price.
                        bValidItem = IIf(.Price1 = 0, False, True)
                        bIsBox = False
                    Case "8220000"
                        bValidItem = IIf(.Price1 = 0, False, True)
                        bIsBox = False
                    Case "8230000"
                        bValidItem = IIf(.Price1 = 0, False, True)
                        bIsBox = False
                    Case "8250000"
                        bValidItem = True
                        bIsBox = False
                    Case "8280000"
                        bValidItem = False
                        bIsBox = False
                    Case "8310000"
                        bValidItem = False
                        bIsBox = False
                    Case "8320000"
                        bValidItem = False
                        bIsBox = False
                    Case "8330000"
                        bValidItem = False
                        bIsBox = False
                    Case "8410000"
                        bValidItem = True
                        bIsBox = False
                    Case "8820000"
                        bValidItem = False
                        bIsBox = False
                    Case "8830000" 'hinge
                        bValidItem = False
                        bIsBox = False
                    Case "8840000" 'drawer
                        bValidItem = False
                        bIsBox = False
                End Select

                ' FE items are never listed. One whose fourth character is "F" downgrades a VENEER
                ' spec set by the door name to FAUX.
                If Utilities.strLeft(.ManufCode, 2) = "FE" Then
                    If txtMaterialSpec.Text = "VENEER" And Mid(.manufcode, 4, 1) = "F" Then
                        txtMaterialSpec.Text = "FAUX"
                    End If
                    bValidItem = False
                End If
                ' A manufacturer code of "-1" is also left out of the list.
                If .ManufCode = "-1" Then bValidItem = False

                If bValidItem Then
                    ' Attachments are numbered under the last main item. Main items 1 and 2
                    ' followed by two attachments give 1, 2, "2.1", "2.2", and the next main item
                    ' is 3 with X reset to 1.
                    If .IsAttachment Then
                        iItem = CStr(i - 1) & "." & CStr(X)
                        X += 1
                        bIsAddOn = True
                    Else
                        iItem = i
                        X = 1
                        i += 1
                        bIsAddOn = False
                    End If

                    sManufCode = .Manufcode
                    sRoom = .SectionName
                    iQty = .Qty
                    cPrice = .Price1
                    sHinge = .Hinge
                    sDesc = .Description
                    sNote = .Note
                    bIsModif = .IsModif
                    ' Single quotes in the code are doubled so the Select filter stays
                    ' well-formed, e.g. O'X is searched as 'O''X'.
                    rsDataRow = rsPriceList.Tables("tblPriceList").Select("MODEL = '" & Replace(sManufCode, "'", "''") & "'")
                    ' An unpriced item is still listed and added to the subtotal at 9999 per unit,
                    ' with its plain code as the spec code. It skips the hinge, finished-side and
                    ' surcharge steps and adds nothing to iCabCount.
                    If rsDataRow.Count = 0 Then
                        MsgBox("Can't find price for : " & sManufCode, MsgBoxStyle.Critical, "Message")
                        sSpecCode = sManufCode
                        cPrice = 9999
                    Else
                        ' Hinge letters other than R, L, B and a space are shown as they come.
                        Select Case sHinge
                            Case "R"
                                sHinge = "Right"
                            Case "L"
                                sHinge = "Left"
                            Case "B"
                                sHinge = "Both"
                            Case " "
                                sHinge = "None"
                        End Select

                        ' For ManufCode "B24" with hinge "L" the spec code is "B24L". CustomVar(1)
                        ' = "1" then makes it "B24L-MN". Left/right codes 4–6 and 7–9 give the
                        ' same sides as 1–3 but with different suffixes.
                        sSpecCode = .ManufCode & IIf(sHinge = "None" Or sHinge = "Both", "", Mid(sHinge, 1, 1))

                        Select Case .CustomVar(1)
                            Case "0"
                                sFinSide = "None"
                                sSpecCode = sSpecCode & "-NN"
                            Case "1"
                                sFinSide = "Left"
                                sSpecCode = sSpecCode & "-MN"
                            Case "2"
                                sFinSide = "Right"
                                sSpecCode = sSpecCode & "-NM"
                            Case "3"
                                sFinSide = "Both"
                                sSpecCode = sSpecCode & "-MM"
                            Case "4"
                                sFinSide = "Left"
                                sSpecCode = sSpecCode & "-MN"
                            Case "5"
                                sFinSide = "Right"
                                sSpecCode = sSpecCode & "-NM"
                            Case "6"
                                sFinSide = "Both"
                                sSpecCode = sSpecCode & "-MM"
                            Case "7"
                                sFinSide = "Left"
                                sSpecCode = sSpecCode & "-AN"
                            Case "8"
                                sFinSide = "Right"
                                sSpecCode = sSpecCode & "-NA"
                            Case "9"
                                sFinSide = "Both"
                                sSpecCode = sSpecCode & "-AA"
                        End Select

                        ' Boxes add their fractional width, converted to decimal, to the lineal
                        ' total. They keep the last two characters of the spec code, e.g. "MN", as
                        ' the internal finished side.
                        If bIsBox Then
                            sInternalFinSide = Utilities.strRight(sSpecCode, 2)
                            iLFTotal = iLFTotal + Utilities.Frac2Dec(.Width)
                        Else
                            sInternalFinSide = ""
                            cFEPrice = 0
                        End If

                        ' CAB rows keep the spec code as built. Access and Facia rows get the door
                        ' finish appended, e.g. "B24L-MN-XY". Access UF and PARTS rows drop all
                        ' suffixes and use the bare manufacturer code.
                        Select Case Trim(rsDataRow(0)("Type").ToString)
                            Case "CAB"

                            Case "Access", "Facia"
                                sSpecCode = sSpecCode & "-" & sDoorFinish
                            Case "Access UF", "PARTS"
                                sSpecCode = sManufCode
                        End Select

                        ' The hinge and drawer surcharges are per unit. They are added to cPrice
                        ' before it is multiplied by the quantity.
                        Select Case sDoorHingeType
                            Case "SC"
                                cPrice = cPrice + rsDataRow(0)("SC")
                        End Select

                        Select Case sDrawerType
                            Case "DS-DTCD"
                                cPrice = cPrice + rsDataRow(0)("DT")
                            Case "DS-FSCD"
                                cPrice = cPrice + rsDataRow(0)("FS")
                        End Select
                        ' iCabCount grows only for priced lines. The SHIP_CR total below grows for
                        ' every listed line.
                        iCabCount += rstGet("SHIP_CR")
                    End If
                    ' The price column holds the line total, so a unit price of 100 at quantity 3
                    ' shows 300.
                    lstDataList.Rows.Add(iItem, iQty, sSpecCode, sManufCode, sDesc, sHinge, sFinSide, cPrice * iQty, sNote, sRoom, bIsBox, sDrawerType, sDoorHingeType, sDoorCode, sDoorFinish)

                    cPreviousPrice = cPrice * iQty
                    sPreviousCode = sManufCode

                    ' These totals are added for every listed line, unpriced ones included. They
                    ' are never reset inside GetInfo, so they keep growing across both catalog
                    ' calls.
                    iCubeTotal = iCubeTotal + rstGet("CUBE")
                    iPullCount = iPullCount + rstGet("Knobs")
                    iDoorCount = iDoorCount + rstGet("Doors")
                    iDrawerCount = iDrawerCount + rstGet("Drawers")
                    iRolloutCount = iRolloutCount + rstGet("Rollouts")
                    iShipCredits = iShipCredits + rstGet("SHIP_CR")
                    iPieceCredits = iPieceCredits + rstGet("Piece_CR")
                    iSITTotal = iSITTotal + rstGet("SIT")
                    iHingeCount = iHingeCount + rstGet("HINGES")
                    iFSFTotal = iFSFTotal + rstGet("FSF")
                    iWeight = iWeight + rstGet("Weight")
                    cSubTotal += cPrice * iQty
                End If
            End With
            iCnt += 1
            myItem = xDesExt.GetItemInfoByIndex(iCnt)
        Loop

        ' Derived from the material part of the door UserCode. A WD door is VENEER only when
        ' glazed, and any unrecognised material code gives FAUX.
        Select Case sDoorMaterial
            Case "RTF"
                sMaterialSpec = "RTF"
            Case "TH"
                sMaterialSpec = "RTF"
            Case "WG"
                ' RTF when the door name made the material spec RTF (Thermofoil, Wood Grain).
                sMaterialSpec = IIf(txtMaterialSpec.Text = "RTF", "RTF", "VENEER - (V)")
            Case "WD"
                sMaterialSpec = IIf(sFEType = "FE-MTCH", "VENEER - (V)", "FAUX - (F)")
            Case Else
                sMaterialSpec = "FAUX - (F)"
        End Select

        ' These show the running totals, so after Load's second call they cover both catalogs.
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
        ' The subtotal shows two decimals with thousands grouping, e.g. 1234.5 appears as
        ' "1,234.50".
        curSubTotal.Text = Format(cSubTotal, "###,##0.00")
        ' UpdatePricing runs after the subtotal box has been set.
        Call UpdatePricing()
    End Sub

End Class
