Public Class frmAbout
End Class
