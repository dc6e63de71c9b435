Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text
Imports System.Threading.Tasks
Imports ZALNOLIA

''' <summary>
''' The LAN server (port 60, as the program listens), the web server exchange (the web stand-in runs here on
''' port 18093) and the update check. Each test puts J89Y01A.xml and the shared settings back.
''' </summary>
Public Class NetworkTests
    Implements IDisposable

    Private Const Web As String = "127.0.0.1:18093/"
    Private ReadOnly saved As Byte()
    Private form As frmMain
    Private line As SerialLine
    Private webServer As WebServerStandIn.WebServer

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        ' The program's start creates reports/report.txt before it starts its servers.
        Directory.CreateDirectory("reports")
        saved = File.ReadAllBytes("J89Y01A.xml")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        line?.Unplug()
        ' Closing logs out of the web server and closes the LAN server.
        form?.Close()
        webServer?.Stop()
        modFunctions.comAcildi = False
        modFunctions.SendInfintern = False
        modFunctions.clientIP = ""
        File.WriteAllBytes("J89Y01A.xml", saved)
    End Sub

    ''' <summary>
    ''' Opens the main window with the given settings of J89Y01A.xml set, its serial port on a SerialLine.
    ''' </summary>
    Private Sub Open(ParamArray flags As String())
        Dim xml = File.ReadAllText("J89Y01A.xml")
        For Each f In flags
            xml = xml.Replace("<" & f & ">False<", "<" & f & ">True<")
        Next
        File.WriteAllText("J89Y01A.xml", xml)
        form = New frmMain
        form.Show()
        Application.DoEvents()
        line = New SerialLine(form.SerialPortOne)
        modFunctions.comAcildi = True
    End Sub

    Private Sub StartWeb(latestVersion As String)
        webServer = New WebServerStandIn.WebServer(18093, latestVersion)
        webServer.Start()
    End Sub

    Private Function Run(name As String, ParamArray args As Object()) As Object
        Return GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    ''' <summary>
    ''' The device's bytes arrive on the serial port and the poll timer reads them.
    ''' </summary>
    Private Sub DeviceSends(bytes As Byte())
        line.Incoming = bytes
        Run("tmrRS232_Elapsed", Nothing, Nothing)
    End Sub

    Private Shared Sub Send(client As TcpClient, text As String)
        client.GetStream.Write(Encoding.ASCII.GetBytes(text), 0, text.Length)
    End Sub

    Private Shared Function ReadUntil(client As TcpClient, ending As String) As String
        Dim text = "", buf(4095) As Byte
        client.GetStream.ReadTimeout = 5000
        Do Until text.Contains(ending)
            text &= Encoding.ASCII.GetString(buf, 0, client.GetStream.Read(buf, 0, buf.Length))
        Loop
        Return text
    End Function

    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim until = Now.AddSeconds(5)
        Do Until condition() OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function

    Private Function Written() As String
        SyncLock line.Written
            Return String.Join(",", line.Written)
        End SyncLock
    End Function

    <Fact>
    Public Sub LanClientGetsTheDeviceBytesAndThePasswordAndItsBytesGoToTheDevice()
        Open("networkenable", "SendInfinternet")
        Using client As New TcpClient("127.0.0.1", 60)
            ' The client logs in with the network password; asked for it then, the server answers it back.
            Send(client, "npw:" & modFunctions.getEncrypted(modFunctions.networkPassword) & "|askForPassword|")
            Assert.Equal("npw:" & modFunctions.getEncrypted(modFunctions.networkPassword) & "|", ReadUntil(client, "|"))
            DeviceSends({&HAA, 2, &HFD, 0, &H34, 16, 0, 237})
            Assert.StartsWith("170|2|253|0|52|16|0|237|", ReadUntil(client, "237|"))
            Send(client, "170|2|255|253|53|16|0|237|")
            Assert.True(WaitFor(Function() Written().EndsWith("170,2,255,253,53,16,0,237")))
        End Using
    End Sub

    <Fact>
    Public Sub LanClientWithoutThePasswordGetsNoPasswordAndReachesNoDevice()
        Open("networkenable", "SendInfinternet")
        Using client As New TcpClient("127.0.0.1", 60)
            ' Not logged in (a wrong password), the client is not answered, gets no device bytes, and its commands
            ' and bytes are dropped.
            Send(client, "askForPassword|npw:1234|message_memory_read|170|2|255|253|53|16|0|237|")
            Threading.Thread.Sleep(500)
            Assert.True(String.IsNullOrEmpty(modFunctions.clientIP))
            Assert.Equal("", Written())
            DeviceSends({&HAA, 2, &HFD, 0, &H34, 16, 0, 237})
            Threading.Thread.Sleep(300)
            Assert.Equal(0, client.Available)
        End Using
    End Sub

    <Fact>
    Public Sub ClientMessagesArePipeSeparatedCommandsAndBytes()
        Open("networkenable", "SendInfinternet")
        Using client As New TcpClient("127.0.0.1", 60)
            ' Bytes between obufStart and obufEnd fill the frame buffer; a piece without its closing "|" is dropped.
            Send(client, "npw:" & modFunctions.getEncrypted(modFunctions.networkPassword) & "|obufStart|1|2|obufEnd|5|7")
            Assert.True(WaitFor(Function() Written() = "5"))
            Dim obuf = CType(GetType(frmMain).GetField("obuf", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Byte())
            Assert.Equal({1, 2, 0}, obuf.Take(3).Select(Function(b) CInt(b)))
            ' A memory read sends the device's bytes to that client only, until a reset.
            Send(client, "message_memory_read|")
            Assert.True(WaitFor(Function() modFunctions.clientIP = "127.0.0.1"))
            Send(client, "message_reset|")
            Assert.True(WaitFor(Function() modFunctions.clientIP = ""))
            ' What is not a byte ends the message.
            Send(client, "9|x|6|")
            Assert.True(WaitFor(Function() Written() = "5,9"))
            Threading.Thread.Sleep(300)
            Assert.Equal("5,9", Written())
        End Using
    End Sub

    <Fact>
    Public Sub TheWebServerHoldsTheLoginAndWhatTheDeviceSent()
        StartWeb("2.021")
        Open()
        modFunctions.webServer = Web
        modFunctions.networkPassword = modFunctions.getEncrypted("1234")
        modFunctions.SendInfintern = True
        For i = 1 To 10
            Run("tmrInternetModem_Tick", Nothing, EventArgs.Empty)
        Next
        Assert.NotEqual(0, modFunctions.serverId)
        Dim client As New WebClient
        Assert.StartsWith(Dns.GetHostName() & "|", client.DownloadString("http://" & Web & "?operation=loginClient&company_id=" & modFunctions.company_id))
        ' The login's password went in its body, not in its address. Each answer is closed: asking again does not
        ' wait for a free connection.
        For i = 1 To 3
            Dim asked = Task.Run(Function() Run("askForPassword", modFunctions.company_id, Dns.GetHostName()))
            Assert.True(asked.Wait(5000))
            Assert.Equal("1234", asked.Result)
        Next
        Assert.Equal(modFunctions.serverId, modFunctions.remoteServerId)
        DeviceSends({&HAA, 2, &HFD, 0, &H34, 16, 0, 237})
        For i = 1 To 10
            Run("tmrInternetModem_Tick", Nothing, EventArgs.Empty)
        Next
        Assert.StartsWith("170|2|253|0|52|16|0|237|", client.DownloadString("http://" & Web & "?operation=askForData&type=1&server_id=" & modFunctions.serverId))
    End Sub

    <Fact>
    Public Sub CheckForUpdatesShowsTheHistoryOfANewerVersionOncePerUpdatePeriod()
        StartWeb("2.030")
        ' Never checked: no s_upd in the registry.
        ' Mono gives a key opened after another's Close its own copy: each step opens the key afresh.
        Dim reg = Function() Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC"), kept = reg().GetValue("s_upd")
        reg().DeleteValue("s_upd", False)
        Try
            Open()
            modFunctions.webServer = Web
            Dim shown As String = Nothing, until = Now.AddSeconds(10)
            Dim closer As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler closer.Tick, Sub()
                                        For Each w In Application.OpenForms.OfType(Of frmWarning)().ToList()
                                            shown = w.iexpWarning.Controls(0).Text
                                            If shown.Contains("2.030:") Or Now > until Then w.Close()
                                        Next
                                    End Sub
            form.MenuItem37.PerformClick()
            Assert.Contains("2.030: the latest version", shown)
            ' The check is kept as today's: the server is not asked again within the update period.
            Assert.Equal(Now.ToString("yyyy.MM.dd"), reg().GetValue("s_upd"))
            shown = Nothing
            form.MenuItem37.PerformClick()
            closer.Dispose()
            Assert.Null(shown)
        Finally
            If kept Is Nothing Then reg().DeleteValue("s_upd", False) Else reg().SetValue("s_upd", kept)
            reg().Flush()
        End Try
    End Sub

    ''' <summary>
    ''' The serial line under Mono's SerialPort (its internal stream): what the program writes is kept in Written,
    ''' the program reads Incoming.
    ''' </summary>
    Private Class SerialLine
        Inherits RealProxy

        Public ReadOnly Written As New List(Of Byte)
        Public Incoming As Byte() = {}
        Private ReadOnly port As IO.Ports.SerialPort

        Public Sub New(port As IO.Ports.SerialPort)
            MyBase.New(GetType(IO.Ports.SerialPort).Assembly.GetType("System.IO.Ports.ISerialStream"))
            Me.port = port
            SetField("stream", GetTransparentProxy())
            SetField("is_open", True)
        End Sub

        Private Sub SetField(name As String, value As Object)
            GetType(IO.Ports.SerialPort).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(port, value)
        End Sub

        Public Sub Unplug()
            SetField("is_open", False)
        End Sub

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim m = CType(msg, IMethodCallMessage)
            Dim result As Object = Nothing
            Select Case m.MethodName
                Case "get_BytesToRead"
                    result = Incoming.Length
                Case "Read"
                    Array.Copy(Incoming, 0, CType(m.Args(0), Byte()), CInt(m.Args(1)), CInt(m.Args(2)))
                    result = m.Args(2)
                    Incoming = {}
                Case "Write"
                    SyncLock Written
                        Written.AddRange(CType(m.Args(0), Byte()).Skip(CInt(m.Args(1))).Take(CInt(m.Args(2))))
                    End SyncLock
            End Select
            Return New ReturnMessage(result, Nothing, 0, m.LogicalCallContext, m)
        End Function
    End Class
End Class
