Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCube As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtLineal As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtPC As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtSIT As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents txtFSF As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents lstItemNum As DataGridViewTextBoxColumn
    Friend WithEvents lstQty As DataGridViewTextBoxColumn
    Friend WithEvents lstSpecCode As DataGridViewTextBoxColumn
    Friend WithEvents lstManufCode As DataGridViewTextBoxColumn
    Friend WithEvents lstDesc As DataGridViewTextBoxColumn
    Friend WithEvents lstHinge As DataGridViewTextBoxColumn
    Friend WithEvents lstFE As DataGridViewTextBoxColumn
    Friend WithEvents lstPrice As DataGridViewTextBoxColumn
    Friend WithEvents lstNote As DataGridViewTextBoxColumn
    Friend WithEvents lstRoom As DataGridViewTextBoxColumn
    Friend WithEvents isBox As DataGridViewTextBoxColumn
    Friend WithEvents lstDrawerGuide As DataGridViewTextBoxColumn
    Friend WithEvents lstDoorHinge As DataGridViewTextBoxColumn
    Friend WithEvents lstDoorCode As DataGridViewTextBoxColumn
    Friend WithEvents lstDoorFinish As DataGridViewTextBoxColumn
End Class
