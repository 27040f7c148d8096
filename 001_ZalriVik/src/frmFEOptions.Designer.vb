<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFEOptions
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
        Me.lblCode = New System.Windows.Forms.Label()
        Me.lblLeftSide = New System.Windows.Forms.Label()
        Me.cboLeftSide = New System.Windows.Forms.ComboBox()
        Me.lblRightSide = New System.Windows.Forms.Label()
        Me.cboRightSide = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Location = New System.Drawing.Point(12, 13)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Text = "Current Spec Code :"
        '
        'lblLeftSide
        '
        Me.lblLeftSide.AutoSize = True
        Me.lblLeftSide.Location = New System.Drawing.Point(12, 47)
        Me.lblLeftSide.Name = "lblLeftSide"
        Me.lblLeftSide.Text = "Left Side"
        '
        'cboLeftSide
        '
        Me.cboLeftSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeftSide.Items.AddRange(New Object() {"Matching", "Appliance", "Raw Side"})
        Me.cboLeftSide.Location = New System.Drawing.Point(90, 44)
        Me.cboLeftSide.Name = "cboLeftSide"
        Me.cboLeftSide.Size = New System.Drawing.Size(150, 21)
        Me.cboLeftSide.TabIndex = 0
        '
        'lblRightSide
        '
        Me.lblRightSide.AutoSize = True
        Me.lblRightSide.Location = New System.Drawing.Point(12, 77)
        Me.lblRightSide.Name = "lblRightSide"
        Me.lblRightSide.Text = "Right Side"
        '
        'cboRightSide
        '
        Me.cboRightSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRightSide.Items.AddRange(New Object() {"Matching", "Appliance", "Raw Side"})
        Me.cboRightSide.Location = New System.Drawing.Point(90, 74)
        Me.cboRightSide.Name = "cboRightSide"
        Me.cboRightSide.Size = New System.Drawing.Size(150, 21)
        Me.cboRightSide.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(90, 110)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(69, 27)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(171, 110)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 27)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'frmFEOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(260, 150)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.lblLeftSide)
        Me.Controls.Add(Me.cboLeftSide)
        Me.Controls.Add(Me.lblRightSide)
        Me.Controls.Add(Me.cboRightSide)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFEOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Finished Ends"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents lblLeftSide As System.Windows.Forms.Label
    Friend WithEvents cboLeftSide As System.Windows.Forms.ComboBox
    Friend WithEvents lblRightSide As System.Windows.Forms.Label
    Friend WithEvents cboRightSide As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
