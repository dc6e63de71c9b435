Imports System.IO
Imports System.Xml.Linq
Imports ZALNOLIA.modFunctions

''' <summary>The daily round of calls and the calls that come in, with the device stand-in on the modem line.</summary>
Public Class DailyCallTests
    Inherits ModemLine

    Private Function Today(folder As String, name As String) As String
        Return Path.Combine(Application.StartupPath, folder, name & Format(Now, "yyyyMMdd") & ".xml")
    End Function

    <Fact>
    Public Sub DailyRoundCallsThePeriodicStationsInTurnAndRecordsEach()
        Connect()
        Dim device As Process = Start("mono", "DeviceStandIn.exe device.pty")
        Try
            form.btnDailyCall.PerformClick()
            Assert.False(form.btnKaydet.Enabled Or form.btnDailyCall.Enabled)
            Wait(Function() form.txtMainTel.Text = "5550002")
            Wait(Function() form.btnDailyCall.Enabled)
        Finally
            device.Kill()
        End Try
        Assert.Equal({"Normal", "Normal"}, XDocument.Load(baseList).Root.Elements.Select(Function(n) n.Element("durum").Value))
        Assert.Equal({"5550001", "5550002"}, XDocument.Load(Today("reports/OUTGOING", "OG")).Root.Elements.Select(Function(n) n.Element("tel").Value))
        Assert.True(form.btnKaydet.Enabled And form.btnCall.Enabled And Not form.btnDailyStop.Enabled)
    End Sub

    ''' <summary>The stand-in rings at once; the call is answered and listed with its site and the emergency stop alarm.</summary>
    <Fact>
    Public Sub IncomingAlarmCallIsAnsweredRecordedAndNotified()
        Connect()
        Dim device As Process = Start("mono", "DeviceStandIn.exe device.pty --ring 0")
        Try
            Wait(Function() File.Exists(Today("Reports/INCOMING", "RECEIVE")))
        Finally
            device.Kill()
        End Try
        form.btnIncoming.PerformClick()
        Dim arama As ListViewItem = form.lstGelenAramalar.Items.Cast(Of ListViewItem).Single()
        Assert.Equal("ZALNOLIA-0001", arama.SubItems(1).Text)
        Assert.Contains(internalAlarmDefinitions(20), arama.SubItems(3).Text)
        Assert.True(form.NotifyIcon1.Visible)
        Assert.StartsWith("ZALNOLIA-0001 : ", form.NotifyIcon1.Text)
    End Sub

    ''' <summary>
    ''' At the saved time the idle timer starts the round, which passes over the station that is not periodic; Stop hangs
    ''' up the one being dialled without recording it and gives the buttons back.
    ''' </summary>
    <Fact>
    Public Sub RoundStartsAtTheSavedTimeSkipsNonPeriodicStationsAndEndsOnStop()
        Dim list As XDocument = XDocument.Load(baseList)
        list.Root.Elements.First.Element("peryodikAra").Value = "False"
        list.Save(baseList)
        Connect()
        form.chkMainPeryodik.Checked = True
        Wait(Function()
                 modemRutinAraSaat = Format(Now, "HH")
                 modemRutinAraDakika = Format(Now, "mm")
                 Return Not form.btnCall.Enabled
             End Function)
        Assert.Equal("5550002", form.txtMainTel.Text)
        form.btnDailyStop.PerformClick()
        Assert.True(form.btnDailyCall.Enabled And form.btnKaydet.Enabled And form.btnCall.Enabled)
        Assert.False(form.btnDailyStop.Enabled Or form.tmrCallModems.Enabled Or form.tmrReceiveSendModem.Enabled)
        Assert.False(File.Exists(Today("reports/OUTGOING", "OG")))
    End Sub
End Class
