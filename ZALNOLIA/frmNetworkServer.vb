Public Class frmNetworkServer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private itemDataLanguages As Mylist
    'to keep the Port number that has to be connected 
    Private itemDataPort As Mylist
    'to keep the Server Name that is to be connected
    Private itemDataDS As Mylist

    ' Delegate Declaration
    Delegate Sub ShowWindow()

    Private Sub frmNetworkServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ''''''''''''''''''''''''''''''''''''''''''Add Servers to Server list''''''''''''''''''''''''''''''''''''''''''
        cmbServerList.Items.Clear()

        'adding server names to combo box 

        Dim xCount As Int32

        For xCount = LBound(computerNames) To UBound(computerNames)
            ' Empty slots in the array are skipped.
            If computerNames(xCount) <> "" Then
                ' The first two characters of each name are dropped; a name shorter than two
                ' characters would throw here.
                cmbServerList.Items.Add(computerNames(xCount).Substring(2))
            End If
        Next

        'By default select the first server in the combo box 

        If cmbServerList.Items.Count > 0 Then cmbServerList.SelectedIndex = 0

        ' With no servers found, Connect stays disabled; double-click is guarded by the
        ' SelectedIndex check instead.
        If cmbServerList.Items.Count = 0 Then
            btnConnect.Enabled = False
        End If

    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If cmbServerList.SelectedIndex <> -1 Then callConnect()

    End Sub

    Private Sub cmbServerList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServerList.DoubleClick

        If cmbServerList.SelectedIndex <> -1 Then callConnect()

    End Sub

    Private Sub callConnect()


        Dim objfrmNetworkPassword As New frmNetworkPassword
        Dim returnValue As DialogResult

        'function similar to showDialog
        returnValue = objfrmNetworkPassword.ShowDialog
        objfrmNetworkPassword.Dispose()
        ' Cancel or closing the dialog leaves lanComputerName unchanged.
        If returnValue = Windows.Forms.DialogResult.OK Then
            connectToServer()
        End If

    End Sub

    Private Sub connectToServer()

        'Server computer name stores here
        Try
            ' Only the shortened name is recorded; this form opens no connection itself.
            lanComputerName = cmbServerList.Items(cmbServerList.SelectedIndex)
        Catch ex As System.Net.Sockets.SocketException
            Debug.Write(ex.Message)
        End Try
        Me.Close()

    End Sub


End Class
