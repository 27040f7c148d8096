<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim dsItemListDataSet3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.dtItemListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsItemList = New dsItemList()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.dtItemListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsItemList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtItemListBindingSource
        '
        Me.dtItemListBindingSource.DataMember = "dtItemList"
        Me.dtItemListBindingSource.DataSource = Me.dsItemList
        '
        'dsItemList
        '
        Me.dsItemList.DataSetName = "dsItemList"
        Me.dsItemList.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.AutoSize = True
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        dsItemListDataSet3.Name = "DataSet1"
        dsItemListDataSet3.Value = Me.dtItemListBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(dsItemListDataSet3)
        Me.ReportViewer1.LocalReport.DisplayName = "IXRORIO Quote"
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "ZalriVik.Report2.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowRefreshButton = False
        Me.ReportViewer1.Size = New System.Drawing.Size(796, 736)
        Me.ReportViewer1.TabIndex = 0
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 736)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "frmReport"
        Me.Text = "IXRORIO Order Form"
        CType(Me.dtItemListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsItemList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtItemListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dsItemList As dsItemList
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
