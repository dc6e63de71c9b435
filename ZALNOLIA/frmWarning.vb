Public Class frmWarning

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmWarning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        iexpWarning.Navigate("http://" & webServer & "?operation=versionHistory&version=" & swVersion & "&language=" & language & "&type=1")
        ' Height and width serve as coordinates; the +1 sets the bottom edge one pixel below the
        ' working area.
        Me.Top = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height + 1
        Me.Left = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking anywhere outside the pop-up dismisses it; a click on its own controls keeps it.
    ''' </summary>
    Private Sub frmWarning_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub
End Class
