''' <summary>
''' Password dialog that, on OK, stores the typed text in modFunctions, as the device password when
''' passwordForDevice is set or else as the user password, and returns OK; the Close button stores
''' nothing.
''' </summary>
Public Class frmNetworkPassword

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If modFunctions.passwordForDevice Then
            modFunctions.devicePassword = Me.txtUserPassword.Text
        Else
            modFunctions.userPassword = Me.txtUserPassword.Text
        End If

        ' Callers of ShowDialog check for OK to tell a confirmed entry from a plain close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

        Me.txtUserPassword.Focus()
    End Sub
End Class
