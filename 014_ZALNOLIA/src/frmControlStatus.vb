Public Class frmControlStatus
End Class
