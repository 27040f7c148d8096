' Stand-in for the ReportViewer control (Microsoft.Reporting.WinForms), a report renderer that is
' not served here. It reads the embedded .rdlc for the parameters and data set fields it declares,
' refuses a parameter the report does not declare, as the real control does, and RefreshReport
' writes the parameters and the bound rows into the control as plain text.
Imports System.Xml

Namespace Global.Microsoft.Reporting.WinForms

    Public Class ReportParameter
        Public ReadOnly Name As String
        Public ReadOnly Value As String

        Public Sub New(ByVal sName As String, ByVal sValue As String)
            Name = sName
            Value = sValue
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly DataSources As New List(Of ReportDataSource)
        Public Property DisplayName As String = ""
        Public Property ReportEmbeddedResource As String
        Friend ReadOnly colValues As New Dictionary(Of String, String)

        Friend Function Definition() As XmlDocument
            Dim xReport As New XmlDocument
            xReport.Load(GetType(LocalReport).Assembly.GetManifestResourceStream(ReportEmbeddedResource))
            Return xReport
        End Function

        Friend Function Nodes(ByVal sName As String) As XmlNodeList
            Return Definition().SelectNodes("//*[local-name()='" & sName & "']")
        End Function

        Public Sub SetParameters(ByVal oParameter As ReportParameter)
            If Definition().SelectSingleNode("//*[local-name()='ReportParameter'][@Name='" & oParameter.Name & "']") Is Nothing Then
                Throw New ArgumentException("An attempt was made to set a report parameter '" & oParameter.Name & "' that is not defined in this report.")
            End If
            colValues(oParameter.Name) = oParameter.Value
        End Sub
    End Class

    Public Class ReportViewer
        Inherits TextBox
        Public ReadOnly LocalReport As New LocalReport
        Public Property ShowFindControls As Boolean = True
        Public Property ShowRefreshButton As Boolean = True

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Both
            WordWrap = False
            TabStop = False
            Font = New Font(FontFamily.GenericMonospace, 9)
        End Sub

        ''' <summary>
        ''' The declared parameters in report order, then one tab-separated line per bound row.
        ''' </summary>
        Public Sub RefreshReport()
            Dim sReport As String
            Dim sValue As String = ""
            Dim colFields As New List(Of String)

            sReport = LocalReport.DisplayName & vbCrLf & vbCrLf
            For Each xParameter As XmlNode In LocalReport.Nodes("ReportParameter")
                LocalReport.colValues.TryGetValue(xParameter.Attributes("Name").Value, sValue)
                sReport = sReport & xParameter.Attributes("Name").Value & ": " & sValue & vbCrLf
                sValue = ""
            Next
            For Each xField As XmlNode In LocalReport.Nodes("DataField")
                colFields.Add(xField.InnerText)
            Next
            sReport = sReport & vbCrLf & Join(colFields.ToArray, vbTab) & vbCrLf
            For Each oSource As ReportDataSource In LocalReport.DataSources
                For Each oRow As DataRowView In CType(oSource.Value, IEnumerable)
                    sReport = sReport & Join(colFields.Select(Function(sField) oRow(sField).ToString).ToArray, vbTab) & vbCrLf
                Next
            Next
            Text = sReport
        End Sub
    End Class

End Namespace
