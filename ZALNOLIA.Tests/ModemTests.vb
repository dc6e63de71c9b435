Imports System.IO
Imports System.Text
Imports System.Xml.Linq
Imports ZALNOLIA
Imports ZALNOLIA.modFunctions

''' <summary>
''' The base class rewrites every "Normal" state in the list to "Modem Error" before each test, so
''' any other state read back from the list after a call must have been written during that call.
''' </summary>
Public Class ModemTests
    Inherits ModemLine

    <Fact>
    Public Sub CallReachesTheDeviceThroughTheModemAndRecordsItsState()
        Connect()
        Dim device As Process = Start("mono", "DeviceStandIn.exe device.pty")
        Try
            form.btnChange.PerformClick()
            ' Double-clicking the second row copies its number into txtMainTel, which is then
            ' checked to be the station the call will reach.
            form.lstNoktalar.Items(1).Selected = True
            form.lstNoktalar_DoubleClick(Nothing, Nothing)
            Assert.Equal("5550002", form.txtMainTel.Text)
            ' Reset to 0 so the wait below can pass only on values that arrive during this call,
            ' not on values left by an earlier test.
            generatorVoltagePhaseU = 0
            form.btnCall.PerformClick()
            Wait(Function() generatorVoltagePhaseU > 200)
            ' The status lines are joined so that one Contains check searches all of them for the
            ' localized connected text.
            Assert.Contains(LocRM.GetString("strModemConnected"), String.Join("|", form.txtStatus.Items.Cast(Of String)))
            form.btnDisconnect.PerformClick()
        Finally
            device.Kill()
        End Try
        ' Station reads BASELIST.xml from disk, so this checks the saved state, and the next line
        ' checks the same state in column 11 of the list.
        Assert.Equal("Normal", Station("5550002").Element("durum").Value)
        Assert.Equal("Normal", form.lstNoktalar.Items(1).SubItems(11).Text)
        ' Ticking the archive box enables the date picker and leaves a single row, whose column 6
        ' holds the number that was called.
        form.ChkBoxArsiv.Checked = True
        Assert.True(form.DateTimePicker1.Enabled)
        Assert.Equal("5550002", form.lstNoktalar.Items.Cast(Of ListViewItem).Single().SubItems(6).Text)
    End Sub

    ''' <summary>The test answers as the station's modem; each call ends in the dial's time-out or NO CARRIER.</summary>
    <Fact>
    Public Sub ModemRepliesAndTheDeviceDecideTheRecordedState()
        Connect()
        ' A buffer size of 1 turns off FileStream buffering, so each reply reaches the pty as soon
        ' as it is written.
        Using modem As New FileStream("device.pty", FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim reply = Sub(bytes As Byte()) modem.Write(bytes, 0, bytes.Length)
            Dim says = Function(text As String) Encoding.ASCII.GetBytes(vbCrLf & text & vbCrLf)
            ' Presses Call and then writes the answer at once as a modem result line framed by CR
            ' LF; the program reads it while it is dialling.
            Dim dial = Sub(tel As String, answer As String)
                           form.txtMainTel.Text = tel
                           form.btnCall.PerformClick()
                           reply(says(answer))
                       End Sub
            dial("5550001", "BUSY")
            ' Call is enabled again only once the dial has ended, so the state is read after the
            ' program has handled BUSY; it stays the seeded "Modem Error".
            Wait(Function() form.btnCall.Enabled)
            Assert.Equal("Modem Error", Station("5550001").Element("durum").Value)

            ' A 61-byte payload; the byte at 57 is the one read back as deviceYear below, which
            ' shows that the frame was decoded.
            Dim basic(60) As Byte
            basic(41) = 1
            basic(57) = 26
            dial("5550002", "CONNECT 9600")
            Wait(Function() isDeviceConnected)
            reply(DeviceTests.Frame(frmMain.messageTypes.message_genset_basic_parameters, basic))
            Wait(Function() deviceYear = 26)
            reply(says("NO CARRIER"))
            Wait(Function() form.btnCall.Enabled)
            ' This call and the one below differ only in this frame: with it the state saved is
            ' "Alarm !", and a connection with no frame at all gives "Device Error".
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
        ' Each Tick sets Yes on any open message box, which answers the confirmation that Delete
        ' shows; the timer runs while that modal box pumps messages.
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick, Sub() Application.OpenForms.OfType(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList.ForEach(Sub(f) f.DialogResult = DialogResult.Yes)
        form.btnModem.Checked = True
        form.btnChange.PerformClick()
        form.lstNoktalar.Items(0).Selected = True
        form.SilToolStripMenuItem.PerformClick()
        ' After the delete, index 0 is the remaining station, 5550002, and this is the one Edit
        ' renames.
        form.lstNoktalar.Items(0).Selected = True
        form.DeğiştirToolStripMenuItem.PerformClick()
        form.txtAlan.Text = "Karsiyaka"
        form.btnTamam.PerformClick()
        Using add As New frmModemEkle
            add.Show()
            ' Every box gets the same text, so the new station's number is 5550003 and none of its
            ' fields is empty.
            For Each box In {add.txtSehir, add.txtAlan, add.txtSeri, add.txtTel, add.txtModel, add.txtKurulus, add.txtSantral, add.txtAciklama, add.txtGSM1, add.txtGSM2, add.txtGSM3}
                box.Text = "5550003"
            Next
            add.btnTamam.PerformClick()
        End Using
        closer.Dispose()
        ' Ids are compared in file order: 2 survives the delete and the added station is appended
        ' with 3.
        Assert.Equal({"2", "3"}, XDocument.Load(baseList).Root.Elements.Select(Function(n) n.Element("id").Value))
        Assert.Equal("Karsiyaka", Station("5550002").Element("alan").Value)
        Assert.Equal("3", Station("5550003").Attribute("no").Value)
    End Sub

    ''' <summary>A network client that asked for the device's bytes and left: they still come in over the modem.</summary>
    <Fact>
    Public Sub ValuesComeInAfterTheNetworkClientThatAskedForThemLeft()
        Connect()
        Dim device As Process = Start("mono", "DeviceStandIn.exe device.pty")
        networkEnable = True
        ' The client address is set as if a network client had asked for the device's bytes; the
        ' wait below passes only if the values still reach the program over the modem.
        clientIP = "192.0.2.1"
        Try
            generatorVoltagePhaseU = 0
            form.btnCall.PerformClick()
            Wait(Function() generatorVoltagePhaseU > 200)
            form.btnDisconnect.PerformClick()
        Finally
            ' Cleared in Finally so that later tests start with no client.
            clientIP = ""
            device.Kill()
        End Try
    End Sub

    ''' <summary>Connect with nothing on the port: the user is told, and Connect can be pressed again.</summary>
    <Fact>
    Public Sub ConnectWithoutThePortSaysSoAndCanBePressedAgain()
        ' With no COM1 link, opening the port fails; the closer records that a modal box was shown
        ' and dismisses it with OK.
        File.Delete("COM1")
        form.btnModem.Checked = True
        Dim told As Boolean
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal).ToList
                                        told = True
                                        box.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        form.btnConnect.PerformClick()
        closer.Dispose()
        Assert.True(told)
        ' After the failure, the buttons must be back in their idle state.
        Assert.True(form.btnConnect.Enabled And Not form.btnDisconnect.Enabled)
    End Sub
End Class
