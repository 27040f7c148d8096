' Sets up the main form when it loads, with a progress window showing meanwhile. It resolves the
' bin path, reads report options and a unique ID from OptDialog.xml, and configures .NET Remoting
' from a registry-based config file. It then loads two API assemblies and passes the Standard
' options XML to Utilities.GetData to get quote XML. Job name and tax come from that XML, and the
' price list comes from a Jet report database under the first catalog folder. GetInfo runs once
' per catalog and sets shared fields that are read right after each call, so the order matters.
' The last step restores the previous entries from saved data.
Imports System.Data.OleDb
Imports System.Runtime.Remoting
Imports Microsoft.Win32
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        frmDetails.Show()
        frmDetails.Label1.Text = "Initializing..."
        frmDetails.Refresh()

        Dim strOptDialog As String
        Dim xUnique As Xml.XmlNode
        Dim objWriter As IO.StreamWriter
        Dim ex As Exception
        Dim API2020Interface As System.Reflection.Assembly
        Dim APIManaged As System.Reflection.Assembly

        ' "NA" means no bin path has been set yet, so it is built from the registry
        ' ApplicationPath plus \Bin\System.
        If sBinPath = "NA" Then sBinPath = Utilities.GetRegValue("HKEY_CURRENT_USER\Software\20-20 Design\10.0\Design", "ApplicationPath") + "\Bin\System"
        sCatName(1) = "IXRORIO1215A"
        sCatName(2) = "IXRORIO1215B"

        ' Excel is treated as installed when its CurVer key exists under the classes root; the
        ' export button and bExcel follow that check.
        If Registry.ClassesRoot.OpenSubKey("Excel.Application\CurVer", False) Is Nothing Then
            btnExport.Enabled = False
            bExcel = False
        Else
            btnExport.Enabled = True
            bExcel = True
        End If

        xOptDialog.Load(sDataPath & "\OptDialog.xml")
        ' The whole Standard element, tags included, becomes the request string later handed to
        ' Utilities.GetData.
        strOptDialog = xOptDialog.SelectSingleNode("ReportOptions/Standard").OuterXml
        Log("[strOptDialog]: Load OK")
        ' The "//" path finds UniqueID at any depth; if none exists, xUnique is Nothing and
        ' reading InnerText throws.
        xUnique = xOptDialog.SelectSingleNode("//UniqueID")
        strUniqueID = xUnique.InnerText
        Log("[UNIQUEID]: " & strUniqueID)
        Log("[strReportPath]: " & sReportPath)
        Log("[strBinPath]: " & sBinPath)
        Log("[strDataPath]: " & sDataPath)

        ' Set remoting configuration
        RemotingConfiguration.Configure(Utilities.GetRegValue("HKEY_LOCAL_MACHINE\Software\20-20 Design\10.0\Design", "DataPath") & "\Config\2020Remote.config", False)
        ' Both assemblies are loaded by full path from the bin folder resolved above.
        APIManaged = Reflection.Assembly.LoadFrom(sBinPath & "\APIManaged.dll")
        API2020Interface = Reflection.Assembly.LoadFrom(sBinPath & "\API2020Interface.dll")

        ' Get data from a Quote XML document
        strXMLData = CStr(Utilities.GetData(strOptDialog))
        ' An empty result means there is no quote to report. Application.Exit does not return at
        ' once, so Exit Sub is what stops the rest of the load.
        If strXMLData = "" Then
            MsgBox("Nothing to export.")
            Application.Exit()
            Exit Sub
        End If
        xXMLData.LoadXml(strXMLData)

        ' In debug mode the raw quote XML is written to the report folder and any write failure is
        ' ignored; otherwise an older copy is deleted.
        If bDebugON Then 'Debug Mode
            Try
                objWriter = New IO.StreamWriter(sReportPath & "\XMLData.xml")
                objWriter.Write(strXMLData)
                objWriter.Close()
                objWriter.Dispose()

            Catch ex
                'Do Nothing
            End Try
        Else
            If File.Exists(sReportPath & "\XMLData.xml") Then File.Delete(sReportPath & "\XMLData.xml")
        End If

        sDesignName = xXMLData.SelectSingleNode("/Project/Design/Document/FileName").InnerText
        txtFileName.Text = xXMLData.SelectSingleNode("/Project/Design/JobInfo/FileName").InnerText

        ' Tax uses the Percent of the first Price under the group total; a missing node gives "0".
        If IsNothing(xXMLData.SelectSingleNode("/Project/Design/Pricing/GroupTotal/Tax/Price[1]/Percent")) Then
            txtTax.Text = "0"
        Else
            txtTax.Text = xXMLData.SelectSingleNode("/Project/Design/Pricing/GroupTotal/Tax/Price[1]/Percent").InnerText
        End If

        ' Adds a trailing backslash when it is missing, for example "C:\Cat" becomes "C:\Cat\".
        If Utilities.strRight(sCatDBPath, 1) <> "\" Then
            sCatDBPath = sCatDBPath & "\"
        End If
        ' The report database lives in the Report folder of the first catalog only.
        dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source ='" & sCatDBPath & "\" & sCatName(1) & "\Report\ReportDB.mdb'"
        dbConn.Open()

        'Load PriceList table 
        daPriceList = New OleDbDataAdapter("SELECT * FROM tblPriceList", dbConn)
        daPriceList.Fill(rsPriceList, "tblPriceList")

        '//////////////////////////////////////////////////
        'Main Form
        '//////////////////////////////////////////////////
        txtDoor1Name.Text = Nothing
        ' Clearing these first leaves them blank when GetInfo does not find a catalog.
        txtDoor1Hinge.Text = Nothing
        txtDrawer1Guide.Text = Nothing
        txtMaterialSpec.Text = Nothing

        txtDoor2Name.Text = Nothing
        txtDoor2Hinge.Text = Nothing
        txtDrawer2Guide.Text = Nothing

        ' GetInfo fills shared fields such as iCatID and sDoorName, and iCatID > 0 marks a hit.
        ' The second catalog fills only door, hinge and drawer, not the material spec.
        GetInfo(sCatName(1))
        If iCatID > 0 Then
            txtDoor1Name.Text = sDoorName
            txtDoor1Hinge.Text = sDoorHingeName
            txtDrawer1Guide.Text = sDrawerName
            txtMaterialSpec.Text = sMaterialSpec
        End If
        GetInfo(sCatName(2))
        If iCatID > 0 Then
            txtDoor2Name.Text = sDoorName
            txtDoor2Hinge.Text = sDoorHingeName
            txtDrawer2Guide.Text = sDrawerName
        End If

        frmDetails.Hide()

        daDataAdapter = New OleDbDataAdapter("SELECT * FROM tblSavedData", dbConn)
        daDataAdapter.Fill(rsRecordSet, "tblSavedData")
        ' Only the first saved row is used. An empty LastSavePath falls back to an exports folder
        ' under the user profile's My Documents.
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
            If String.IsNullOrEmpty(sFilePath) = True Then
                sFilePath = Environ("USERPROFILE") & "\My Documents\Contoso 2020 Exports"
            End If

            ' The table data and adapter are released only inside this branch, when a row was
            ' found.
            rsRecordSet.Clear()
            rsRecordSet.Dispose()
            daDataAdapter.Dispose()
        End If
    End Sub

End Class
