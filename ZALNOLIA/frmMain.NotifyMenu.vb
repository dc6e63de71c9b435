Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' Every partial file of frmMain can use this field directly, and because it is Public, code
    ''' outside the form can also replace the menu.
    ''' </summary>
    Public WithEvents notifyMenu1 As System.Windows.Forms.ContextMenu
#End Region

#Region " Private Variables "
#End Region '-------------------------------------------------- Private Variables --------------------------------------------------

End Class
