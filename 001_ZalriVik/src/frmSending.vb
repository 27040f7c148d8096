''' <summary>
''' The frmSending allows the user to see the progress of sending to IXRORIO
''' </summary>
Public Class frmSending

End Class
