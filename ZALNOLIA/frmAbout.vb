''' <summary>
''' Fills the name and version labels on load, with the version prefixed by "v.".
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = Application.ProductName
        lblVersion.Text = "v." & softwareVersion
    End Sub
End Class
