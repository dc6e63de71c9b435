Imports System
Imports System.IO
Imports System.Net.Sockets

Public Class frmInternetServer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the server entry chosen in the list; connectToServer replaces it with the selected
    ''' item.
    ''' </summary>
    Private internetServer As New Mylist

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Fills the server list from the web server's reply, where each line is read as a name and a
    ''' value separated by the first pipe.
    ''' </summary>
    Private Sub frmInternetServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim separatorPos As Integer

        'Get a list of servers
        Dim myReq As System.Net.WebRequest = System.Net.HttpWebRequest.Create("http://" & modFunctions.webServer & "?operation=loginClient&company_id=" & modFunctions.company_id)
        Dim myProxy As New System.Net.WebProxy("myproxy", 80)

        myProxy.BypassProxyOnLocal = True
        myReq.Proxy = myProxy
        myReq.Proxy = System.Net.WebRequest.DefaultWebProxy
        Dim reader As New StreamReader(myReq.GetResponse().GetResponseStream())
        Dim inLine As String = ""
        btnConnect.Enabled = True
        While Not inLine Is Nothing
            i += 1
            inLine = reader.ReadLine
            If Not inLine Is Nothing Then
                Debug.Write(inLine & vbCrLf)
                ' InStr is 1-based, so separatorPos is one past the pipe's zero-based index; lines
                ' without a pipe give 0 and are skipped.
                separatorPos = InStr(inLine, "|")
                If separatorPos > 0 Then
                    ' For "Alpha|x1", separatorPos is 6, so the name is Substring(0, 5) = "Alpha"
                    ' and the value is Substring(6, 2) = "x1".
                    cmbServerList.Items.Add(New Mylist(inLine.Substring(0, separatorPos - 1), inLine.Substring(separatorPos, inLine.Length - separatorPos)))
                End If
            End If
        End While
        ' Closing the reader closes the response stream and releases the connection.
        reader.Close()

        ' Connecting stays enabled only when at least one line had a pipe.
        If cmbServerList.Items.Count = 0 Then
            btnConnect.Enabled = False
        End If
    End Sub
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If Me.cmbServerList.SelectedIndex <> -1 Then
            callConnect()
        End If
    End Sub
    Private Sub cmbServerList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServerList.DoubleClick
        If Me.cmbServerList.SelectedIndex <> -1 Then
            callConnect()
        End If
    End Sub
    ''' <summary>
    ''' Connects only if the password dialog returns OK; the dialog is disposed first because only
    ''' its result is needed.
    ''' </summary>
    Private Sub callConnect()
        Dim frm As New frmNetworkPassword
        Dim res As DialogResult
        res = frm.ShowDialog
        frm.Dispose()

        If res = DialogResult.OK Then
            Me.connectToServer()
        End If
    End Sub
    ''' <summary>
    ''' Copies the selected entry's ItemData and Name into internetComputerIP and
    ''' internetComputerName, then closes the form whether or not an exception was caught.
    ''' </summary>
    Private Sub connectToServer()
        Try
            Me.internetServer = Me.cmbServerList.Items(Me.cmbServerList.SelectedIndex)
            internetComputerIP = Me.internetServer.ItemData
            internetComputerName = Me.internetServer.Name
        Catch ex As SocketException
            Debug.Write(ex.Message)
        End Try
        Me.Close()
    End Sub
End Class
