Option Strict Off

Imports System.Math
Imports System.Xml
Imports System.Data      'need this reference to connect to MS Access DB
Imports System.Data.OleDb
Imports System.Diagnostics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents txtDrawerCount As System.Windows.Forms.TextBox
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents txtRollouts As System.Windows.Forms.TextBox
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents txtKnobs As System.Windows.Forms.TextBox
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents txtHinge As System.Windows.Forms.TextBox
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents txtDelivery As System.Windows.Forms.TextBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents lstItemNum As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstQty As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstSpecCode As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstManufCode As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstDesc As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstHinge As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstFE As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstPrice As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstNote As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstRoom As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents isBox As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstDrawerGuide As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstDoorHinge As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstDoorName As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lstDoorFinish As System.Windows.Forms.DataGridViewTextBoxColumn

	''' <summary>
	''' Being a Const, any If test on it is fixed at compile time; turning it off needs a rebuild.
	''' </summary>
	Const bDebugON As Boolean = True					'flag to control when to show test messages and interactive alerts to the user during development
	''' <summary>
	''' Both the report and data folders end in this name, so changing it moves where both are
	''' looked for.
	''' </summary>
	Dim sManufName As String = "IXRORIO"		  			'strings to store current locations of CAT and 2020Reports programs
	''' <summary>
	''' The upper bound is 2, so this holds three slots, indexes 0 to 2.
	''' </summary>
	Dim sCatName(2) As String
	''' <summary>
	''' Field initializers run in declaration order, so this and sProgData must stay above the paths
	''' built from them. If moved below, they are still Nothing there and each path would start at
	''' "\" on the current drive. In a 32-bit process on 64-bit Windows, this variable gives the
	''' (x86) folder.
	''' </summary>
	Dim sProgFiles As String = Environ("ProgramFiles")		   		  			'current directory of the users PF files and data
	Dim sProgData As String = Environ("ProgramData")
	Dim sReportPath As String = sProgFiles & "\20-20 Technologies\Design\2020Reports\" & sManufName
	Dim sDataPath As String = sProgData & "\20-20 Technologies\2020Reports\" & sManufName
	Dim sBinPath As String = sProgFiles & "\20-20 Technologies\Design\Bin\System"
	Dim sCatDBPath As String = sProgData & "\20-20 Technologies\Cat\Common"
	Dim sMSWINPath As String = sProgFiles & "\20-20 Technologies\Design\Mswin\60"
	Dim strUniqueID As String = ""					   		  			'string to store the unique identifier set by CAT
	Dim sTemp As String = ""					   		  			'string to hold temporary information

	Dim xCodeNode As XmlNode				   		  			'variable to point to code nodes in the XML document
	''' <summary>
	''' Unlike its neighbours this starts as Nothing. The &amp; operator treats it as empty, but
	''' calling a String method on it throws NullReferenceException.
	''' </summary>
	Dim sDoorName As String					   		  			'holds the name of the door style passed from CAT
	Dim sDoorCode As String = ""
	Dim sDoorFinish As String = ""
	Dim sDoorMaterial As String = ""
	Dim sFEType As String = ""
	Dim sBoxConstType As String = ""
	Dim sDoorHingeType As String = ""		   		  			'stores the door hinge type passed from CAT
	Dim sDoorHingeName As String = ""
	Dim sDrawerType As String = ""
	Dim sDrawerName As String = ""
	Dim sMaterialSpec As String = ""				   		  			'stores the material spec to display on the screens Cases and Drawer Boxes area material spec area
	Dim sFilePath As String = "" 	    			   		  			'file path to the XML sales order file from CAT
	Dim sExportFile As String = ""		   		  			'user selectable file path to export the sales order to CSV
	Dim bExcel As Boolean					   		  			'flag for sending the sales order to Excel or to paper
	Dim bAddPaint As Boolean = False				   		  			'flag for adding the paint and/or glaze lines to the sales order if necessary so it does not show up on the acknowledgement or shop solid
	Dim bAddGlaze As Boolean = False				   		  			'flag for adding the paint and/or glaze lines to the sales order if necessary so it does not show up on the acknowledgement or shop solid
	Dim bValidItem As Boolean = False						   		  ' Valid item used for ensuring the item has passed validation and is in the price list
	Dim bIsBox As Boolean = False							   		  ' tells if the current item is a box
	Dim bIsAddOn As Boolean = False							   		  ' tells if the current item is an add-on item
	Dim bIsModif As Boolean = False							   		  ' tells if the current item has modifications and needs to be fitted
	Dim bPull As Boolean = False
	Dim sUserCode As String = ""
	Dim sSpecCode As String = ""
	Dim sManufCode As String = ""
	Dim sDesc As String = ""
	Dim sRoom As String = ""
	Dim sDesignName As String = ""
	Dim sPreviousCode As String = ""
	Dim sSuffix As String = ""
	Dim sHinge As String = ""
	Dim sFinSide As String = ""
	Dim sNote As String = ""
	Dim sInternalFinSide As String = ""
	Dim sFERight As String = ""
	Dim sFELeft As String = ""
	''' <summary>
	''' With no As clause these three fields are Object, not String, so every use of them is
	''' late-bound under Option Strict Off.
	''' </summary>
	Dim sFECodeR = "-NM"
	Dim sFECodeL = "-MN"
	Dim sFECodeB = "-MM"
	Dim sPullCode As String = ""
	Dim sPullDesc As String = ""
	''' <summary>
	''' Prices are binary Doubles, so 0.1 + 0.2 gives 0.30000000000000004; round before comparing or
	''' showing totals.
	''' </summary>
	Dim cPrice As Double = 0.0					   		  			'current price of the item
	Dim cPreviousPrice As Double = 0.0				   		  			'holds the previous unique price
	Dim cFEPrice As Double = 0.0					   		  			'holds the cost of finished ends
	Dim cSubTotal As Double = 0.0					   		  			'holds the current cabinet subtotal for all cabinets in the sales order
	''' <summary>
	''' These counters are Double despite the i prefix. Whole numbers stay exact, but passing them
	''' where an Integer is expected converts them implicitly.
	''' </summary>
	Dim iItem As Double = 0.0
	Dim iItemNum As Double = 1.0											'a variable to hold the current LINENUM in the sales order table, start at 1
	Dim iAddOnNum As Double = 1.0							   		  			'a variable to hold the current add-on item counter, starts at 1
	''' <summary>
	''' These Integer totals round a fractional Double to even when one is assigned under Option
	''' Strict Off, so 2.5 becomes 2 and 3.5 becomes 4.
	''' </summary>
	Dim iCubeTotal As Integer = 0					   		  			'variable to hold the total cubes of the total cabinets in the sales order
	Dim iPullCount As Integer = 0					   		  			'holds the number of pulls
	Dim iDoorCount As Integer = 0					   		  			'holds the number of doors that need to be manufactured for the sales order
	Dim iDrawerCount As Integer = 0					   		  			'holds the number of drawer boxes that need to be manufactured for the sales order
	Dim iRolloutCount As Integer = 0				   		  			'holds the number of rollout false fronts that need to be manufactured for the sales order
	Dim iShipCredits As Integer = 0					   		  			'holds the ship credits number
	Dim iPieceCredits As Integer = 0				   		  			'holds the piece credits number
	Dim iSITTotal As Integer = 0					   		  			'holds the SIT total for the sales order
	Dim iFSFTotal As Integer = 0					   		  			'holds the FSF total for the sales order
	Dim iLFTotal As Integer = 0					   		  			'holds the LF total for the sales order
	Dim iWeight As Integer = 0					   		  			'holds the weight total for the sales order
	Dim iCabCount As Integer = 0					   		  			'holds the number of cabinets in the sales order
	Dim iHingeCount As Integer = 0					   		  			'holds the door hinge count
	Dim iQty As Integer = 0						   		  			'holds the current item quantity
	Dim iCatCount As Integer = 1					   		  			'count to hold the current catalog. Start at 1 for the first selected and increment for each additiona
	Dim iCatID As Integer = 0
	Dim iItemCount As Integer = 0
	Dim iTotalItemCount As Integer = 1

	''' <summary>
	''' Empty until loaded; DocumentElement is Nothing before Load or LoadXml.
	''' </summary>
	Dim xOptDialog As New XmlDocument				   		  			'xml object to hold the options XML file
	Dim strXMLData As String = ""					   		  			'holds the xml data string
	Dim xXMLData As New XmlDocument				   		  			'xml object to hold the data for the initial cabinet selections
	''' <summary>
	''' Created without a connection string, so ConnectionString must be set before Open. dbComm
	''' also needs its Connection assigned before it runs.
	''' </summary>
	Dim dbConn As New OleDbConnection				   		  			'ado connection to the price lists database  database
	Dim dbComm As New OleDbCommand					   		  			'ado command object for price lists database queries
	Dim rsPriceList As New DataSet					   		  			'dataset that holds the pricelist data
	''' <summary>
	''' This is Nothing until assigned; unlike the DataSets, no adapter object exists here until one
	''' is created.
	''' </summary>
	Dim daPriceList As OleDbDataAdapter				   		  			'dataadapter to convert pricelist recordset from the database into a datatable that can be accessed with a filter
	''' <summary>
	''' DataTable.Select returns an empty array, not Nothing, when no row matches, so test Length
	''' rather than Nothing.
	''' </summary>
	Dim rsDataRow() As DataRow					   		  			'datarow array to hold the returned lines from a datatable filtered search
	Dim daDataAdapter As OleDbDataAdapter				   		  			'data adapter to run the queries against the db file
	Dim rsRecordSet As New DataSet					   		  			'holds the sales orders that exist in the database XX.mdb and XXDetail tables

	''' <summary>
	''' Every field initializer above has already run when InitializeComponent starts, so none of
	''' them can read a control; the controls stay Nothing until this call returns.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Finally makes the base Dispose run even if disposing a component throws.
		Try
			' disposing is False on the finalizer path, where other managed objects must not be
			' touched; components is Nothing when the designer created none.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

End Class
