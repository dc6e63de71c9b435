Imports System.IO
Imports System.Text
Imports System.Xml.Linq
Imports ZALNOLIA
Imports ZALNOLIA.modFunctions

''' <summary>
''' The program keeps BASELIST.xml and its reports beside itself (Application.StartupPath, the test host's folder): each
''' test puts a fresh list there. Calls go through the modem on a real line: socat makes a pty pair linked as COM1 (the
''' program's port, in the working folder) and device.pty, the project's run settings preload the serial shim into the
''' test host, and on device.pty answers the device stand-in or the test itself as the station's modem.
''' </summary>
Public Class ModemTests
    Implements IDisposable

    Private ReadOnly form As New frmMain, baseList As String = Path.Combine(Application.StartupPath, "BASELIST.xml")
    Private line As Process

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Directory.CreateDirectory("reports")
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "reports/OUTGOING"))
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
        File.Copy("J89Y01A.bak", "J89Y01A.xml", True)
    End Sub

    Private Shared Function Start(file As String, args As String) As Process
        Dim info As New ProcessStartInfo(file, args) With {.UseShellExecute = False}
        info.EnvironmentVariables.Remove("LD_PRELOAD")
        Return Process.Start(info)
    End Function

    ''' <summary>Makes the line and connects through the modem; the dial's ticks are made short.</summary>
    Private Sub Connect()
        File.Delete("COM1")
        File.Delete("device.pty")
        line = Start("socat", "pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=device.pty")
        Wait(Function() File.Exists("device.pty"))
        form.btnModem.Checked = True
        form.tmrReceiveSendModem.Interval = 100
        form.btnConnect.PerformClick()
    End Sub

    Private Shared Sub Wait(done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        While Not done() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(done())
    End Sub

    Private Function Station(tel As String) As XElement
        Return XDocument.Load(baseList).Root.Elements.First(Function(n) n.Element("tel").Value = tel)
    End Function

    <Fact>
    Public Sub CallReachesTheDeviceThroughTheModemAndRecordsItsState()
        Connect()
        Dim device As Process = Start("mono", "DeviceStandIn.exe device.pty")
        Try
            form.btnChange.PerformClick()
            form.lstNoktalar.Items(1).Selected = True
            form.lstNoktalar_DoubleClick(Nothing, Nothing)
            Assert.Equal("5550002", form.txtMainTel.Text)
            generatorVoltagePhaseU = 0
            form.btnCall.PerformClick()
            Wait(Function() generatorVoltagePhaseU > 200)
            Assert.Contains(LocRM.GetString("strModemConnected"), String.Join("|", form.txtStatus.Items.Cast(Of String)))
            form.btnDisconnect.PerformClick()
        Finally
            device.Kill()
        End Try
        Assert.Equal("Normal", Station("5550002").Element("durum").Value)
        Assert.Equal("Normal", form.lstNoktalar.Items(1).SubItems(11).Text)
        form.ChkBoxArsiv.Checked = True
        Assert.True(form.DateTimePicker1.Enabled)
        Assert.Equal("5550002", form.lstNoktalar.Items.Cast(Of ListViewItem).Single().SubItems(6).Text)
    End Sub

    ''' <summary>The test answers as the station's modem; each call ends in the dial's time-out or NO CARRIER.</summary>
    <Fact>
    Public Sub ModemRepliesAndTheDeviceDecideTheRecordedState()
        Connect()
        Using modem As New FileStream("device.pty", FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim reply = Sub(bytes As Byte()) modem.Write(bytes, 0, bytes.Length)
            Dim says = Function(text As String) Encoding.ASCII.GetBytes(vbCrLf & text & vbCrLf)
            Dim dial = Sub(tel As String, answer As String)
                           form.txtMainTel.Text = tel
                           form.btnCall.PerformClick()
                           reply(says(answer))
                       End Sub
            dial("5550001", "BUSY")
            Wait(Function() form.btnCall.Enabled)
            Assert.Equal("Modem Error", Station("5550001").Element("durum").Value)

            Dim basic(60) As Byte
            basic(41) = 1
            basic(57) = 26
            dial("5550002", "CONNECT 9600")
            Wait(Function() isDeviceConnected)
            reply(DeviceTests.Frame(&H1F, basic))
            Wait(Function() deviceYear = 26)
            reply(says("NO CARRIER"))
            Wait(Function() form.btnCall.Enabled)
            Assert.Equal("Alarm !", Station("5550002").Element("durum").Value)

            dial("5550002", "CONNECT 9600")
            Wait(Function() isDeviceConnected)
            reply(says("NO CARRIER"))
            Wait(Function() form.btnCall.Enabled)
            Assert.Equal("Device Error", Station("5550002").Element("durum").Value)
        End Using
    End Sub

    ''' <summary>Delete (answered Yes) leaves one station, id 2; Edit changes it; a new station gets the next id, 3.</summary>
    <Fact>
    Public Sub StationsAreDeletedChangedAndAddedWithTheNextId()
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick, Sub() Application.OpenForms.OfType(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList.ForEach(Sub(f) f.DialogResult = DialogResult.Yes)
        form.btnModem.Checked = True
        form.btnChange.PerformClick()
        form.lstNoktalar.Items(0).Selected = True
        form.SilToolStripMenuItem.PerformClick()
        form.lstNoktalar.Items(0).Selected = True
        form.DeðiþtirToolStripMenuItem.PerformClick()
        form.txtAlan.Text = "Karsiyaka"
        form.btnTamam.PerformClick()
        Using add As New frmModemEkle
            add.Show()
            For Each box In {add.txtSehir, add.txtAlan, add.txtSeri, add.txtTel, add.txtModel, add.txtKurulus, add.txtSantral, add.txtAciklama, add.txtGSM1, add.txtGSM2, add.txtGSM3}
                box.Text = "5550003"
            Next
            add.btnTamam.PerformClick()
        End Using
        closer.Dispose()
        Assert.Equal({"2", "3"}, XDocument.Load(baseList).Root.Elements.Select(Function(n) n.Element("id").Value))
        Assert.Equal("Karsiyaka", Station("5550002").Element("alan").Value)
        Assert.Equal("3", Station("5550003").Attribute("no").Value)
    End Sub
End Class
