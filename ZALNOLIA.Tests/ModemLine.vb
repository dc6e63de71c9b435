Imports System.IO
Imports System.Xml.Linq
Imports ZALNOLIA

''' <summary>
''' The program keeps BASELIST.xml and its reports beside itself (Application.StartupPath, the test host's folder): each
''' test puts a fresh list there. Calls go through the modem on a real line: socat makes a pty pair linked as COM1 (the
''' program's port, in the working folder) and device.pty, the project's run settings preload the serial shim into the
''' test host, and on device.pty answers the device stand-in or the test itself as the station's modem. The modem and
''' daily call tests inherit it.
''' </summary>
Public MustInherit Class ModemLine
    Implements IDisposable

    Protected ReadOnly form As New frmMain, baseList As String = Path.Combine(Application.StartupPath, "BASELIST.xml")
    Protected line As Process

    Protected Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Directory.CreateDirectory("reports")
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "reports/OUTGOING"))
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Reports/INCOMING"))
        File.WriteAllText(baseList, File.ReadAllText("BASELIST.xml").Replace("Normal", "Modem Error"))
        File.Copy("J89Y01A.xml", "J89Y01A.bak", True)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.btnLocal.Checked = True
        form.Dispose()
        If line IsNot Nothing Then line.Kill()
        File.Delete(baseList)
        Directory.Delete(Path.Combine(Application.StartupPath, "reports"), True)
        Directory.Delete(Path.Combine(Application.StartupPath, "Reports"), True)
        File.Copy("J89Y01A.bak", "J89Y01A.xml", True)
    End Sub

    Protected Shared Function Start(file As String, args As String) As Process
        Dim info As New ProcessStartInfo(file, args) With {.UseShellExecute = False}
        info.EnvironmentVariables.Remove("LD_PRELOAD")
        Return Process.Start(info)
    End Function

    ''' <summary>Makes the line and connects through the modem; the dial's ticks are made short.</summary>
    Protected Sub Connect()
        File.Delete("COM1")
        File.Delete("device.pty")
        line = Start("socat", "pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=device.pty")
        Wait(Function() File.Exists("device.pty"))
        form.btnModem.Checked = True
        form.tmrReceiveSendModem.Interval = 100
        form.btnConnect.PerformClick()
    End Sub

    Protected Shared Sub Wait(done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        While Not done() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(done())
    End Sub

    Protected Function Station(tel As String) As XElement
        Return XDocument.Load(baseList).Root.Elements.First(Function(n) n.Element("tel").Value = tel)
    End Function
End Class
