''' <summary>
''' Finished-end choices for the left and right side of one grid row; OK or Cancel closes it.
''' </summary>
Public Class frmFEOptions

End Class
