Public Class frmChart
End Class
