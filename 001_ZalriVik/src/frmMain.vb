' Holds the main form's working state: registry-read paths, a design extractor, strings for the
' current item, running counters and totals, and XML and OLE DB data objects. The constructor
' builds the controls, and Dispose releases the designer components. Field initializers run when
' the form is constructed, before InitializeComponent, so the registry lookups happen once per
' form instance.
Imports System.Xml
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Local Variable Declarations"
    'manufacture information definitions
    Dim strManufName As String = "IXRORIO"
    ''' <summary>
    ''' An array bound of 2 in VB gives three elements, indexes 0 to 2.
    ''' </summary>
    Dim strManufCatName(2) As String
    ''' <summary>
    ''' No As clause on a class field, so str2020Path is typed Object, not String; it reads a
    ''' different value name under the same key as the next two lines.
    ''' </summary>
    Dim str2020Path = GetRegValue("HKEY_CURRENT_USER\Software\20-20 Technologies", "ApplicationPath")
    Dim strCatDBPath As String = GetRegValue("HKEY_CURRENT_USER\Software\20-20 Technologies", "PrefKitRecPath")
    Dim strDataPath As String = GetRegValue("HKEY_CURRENT_USER\Software\20-20 Technologies", "TmpPath")
    Dim xDesExt As New Extractor.clsDesignExtractor
    Dim sTemp As String = ""
    ''' <summary>
    ''' Only sDoorName has no initializer, so it starts as Nothing while the other strings start
    ''' empty.
    ''' </summary>
    Dim sDoorName As String, sDoorCode As String = "", sDoorFinish As String = "", sDoorMaterial As String = "", sFEType As String = "", sBoxConstType As String = "", sDoorHingeType As String = ""
    Dim sDoorHingeName As String = "", sDrawerType As String = "", sDrawerName As String = "", sMaterialSpec As String = ""
    Dim sFilePath As String = "", sExportFile As String = ""
    Dim bExcel As Boolean, bAddPaint As Boolean = False, bAddGlaze As Boolean = False, bValidItem As Boolean = False, bIsBox As Boolean = False, bIsAddOn As Boolean = False, bIsModif As Boolean = False, bPull As Boolean = False

    'selected item definitions
    Dim sUserCode As String = "", sSpecCode As String = "", sManufCode As String = "", sDesc As String = "", sRoom As String = "", sDesignName As String = ""
    Dim sPreviousCode As String = "", sSuffix As String = "", sHinge As String = "", sFinSide As String = "", sNote As String = "", sInternalFinSide As String = ""
    ''' <summary>
    ''' sFECodeR, sFECodeL and sFECodeB also lack an As clause, so they are Object fields holding
    ''' strings.
    ''' </summary>
    Dim sFERight As String = "", sFELeft As String = "", sFECodeR = "-NM", sFECodeL = "-MN", sFECodeB = "-MM"
    Dim sPullCode As String = "", sPullDesc As String = ""
    Dim cPrice As Double = 0, cPreviousPrice As Double = 0, cFEPrice As Double = 0, cSubTotal As Double = 0
    ''' <summary>
    ''' These counters are Doubles; item and add-on numbering start at 1.
    ''' </summary>
    Dim iItem As Double = 0, iItemNum As Double = 1, iAddOnNum As Double = 1
    Dim iCubeTotal As Integer = 0, iPullCount As Integer = 0, iDoorCount As Integer = 0, iDrawerCount As Integer = 0, iRolloutCount As Integer = 0
    Dim iShipCredits As Integer = 0, iPieceCredits As Integer = 0, iSITTotal As Integer = 0, iFSFTotal As Integer = 0, iLFTotal As Integer = 0, iWeight As Integer = 0
    Dim iCabCount As Integer = 0, iHingeCount As Integer = 0, iQty As Integer = 0, iCatCount As Integer = 1, iCatID As Integer = 0
    ''' <summary>
    ''' iTotalItemCount starts at 1 while iItemCount starts at 0.
    ''' </summary>
    Dim iItemCount As Integer = 0, iTotalItemCount As Integer = 1
    Dim iPaintMultiplier As Integer = 0
    Dim xOptDialog As New XmlDocument
    Dim strXMLData As String = ""
    Dim xXMLData As New XmlDocument
    ''' <summary>
    ''' The connection is created without a connection string, so it must be set before opening.
    ''' </summary>
    Dim dbConn As New OleDbConnection, dbComm As New OleDbCommand
    Dim daPriceList As OleDbDataAdapter, rsPriceList As New DataSet
    Dim daDataAdapter As OleDbDataAdapter, rsRecordSet As New DataSet
    ''' <summary>
    ''' Stays Nothing until an array of rows is assigned.
    ''' </summary>
    Dim rsDataRow() As DataRow
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from the
            ' finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
