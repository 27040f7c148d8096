''' <summary>
''' The small window that shows what the order form is doing while it loads.
''' </summary>
Public Class frmDetails

End Class
