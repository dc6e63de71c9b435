Partial Public Class frmParameters
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
End Class
