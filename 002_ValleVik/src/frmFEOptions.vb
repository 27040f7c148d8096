Partial Public Class frmFEOptions

    ''' <summary>
    ''' ValleVik's finished ends also offer Faux.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        cboLeftSide.Items.Insert(1, "Faux")
        cboRightSide.Items.Insert(1, "Faux")
    End Sub

End Class
