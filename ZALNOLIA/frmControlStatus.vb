''' <summary>
''' Asks for the device password before the first mode command. The device's program image is
''' read first, and the entry is checked as frmParameters.checkPassword does: against the PASS
''' words of the three user levels. A wrong entry is cleared and the dialog stays open.
''' </summary>
Public Class frmControlStatus

    Private Sub frmControlStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mainForm.downloadParameters()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim i As Integer
        If IsNumeric(txtPassword.Text) Then
            For i = 1 To 3
                If Val(txtPassword.Text) = CWord(PASS(i).LowByte, PASS(i).HighByte) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit Sub
                End If
            Next
        End If
        txtPassword.Clear()
        txtPassword.Focus()
    End Sub
End Class
