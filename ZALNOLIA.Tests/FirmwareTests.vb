Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' Firmware download through frmMain's buttons and its download timer's handler, tmrDownloadSW_Elapsed. No port is
''' open in the tests: the test is the line, handing each memory write the program builds (obuf) to the device
''' stand-in and its answers to inbuf, as the serial read does.
''' </summary>
Public Class FirmwareTests
    Private Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly bin(32767) As Byte

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Directory.CreateDirectory("reports")
        Call New Random(15).NextBytes(bin)
        File.WriteAllBytes("firmware.bin", bin)
    End Sub

    Friend Shared Function Field(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType.GetField(name, flags).GetValue(o)
    End Function

    ''' <summary>The device stand-in, its answers going into the form's inbuf as the serial read leaves them.</summary>
    Friend Shared Function DeviceInto(ByVal form As ZALNOLIA.frmMain) As DeviceStandIn.Device
        Return New DeviceStandIn.Device(Nothing,
            Sub(reply)
                Dim inbuf() As Byte = Field(form, "inbuf")
                Dim inwpt As Integer = Field(form, "inwpt")
                For Each b In reply
                    inbuf(inwpt) = b
                    inwpt = (inwpt + 1) Mod inbuf.Length
                Next
                form.GetType.GetField("inwpt", flags).SetValue(form, inwpt)
            End Sub)
    End Function

    Private Shared Sub Tick(ByVal form As ZALNOLIA.frmMain)
        GetType(ZALNOLIA.frmMain).GetMethod("tmrDownloadSW_Elapsed", flags).Invoke(form, {Nothing, Nothing})
    End Sub

    ''' <summary>Download mode, then Download with firmware.bin chosen in its file dialog.</summary>
    Private Shared Sub StartDownload(ByVal form As ZALNOLIA.frmMain)
        form.cmdDownloadMode.PerformClick()
        ' In download mode the device is silent: the receive timer (and its 11 s link check) stays off.
        Tick(form)
        Assert.False(form.tmrRecieveData.Enabled)
        form.dlgOpen.FileName = Path.GetFullPath("firmware.bin")
        Download(form, True)
    End Sub

    ''' <summary>Clicks Download and presses its file dialog's Open (open) or Cancel button.</summary>
    Private Shared Sub Download(ByVal form As ZALNOLIA.frmMain, ByVal open As Boolean)
        Dim t As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then t.Stop() : Call If(open, f.AcceptButton, f.CancelButton).PerformClick() : Exit For
                               Next
                           End Sub
        form.cmdDownload.PerformClick()
        t.Dispose()
    End Sub

    <Fact>
    Public Sub DownloadSendsTheBinFilePartByPartToTheDevice()
        Using form As New ZALNOLIA.frmMain
            form.Show()
            Dim device = DeviceInto(form)
            Dim toDevice = Sub(frame As Byte()) Array.ForEach(frame.Concat({CByte(frame.Sum(Function(b) CInt(b)) Mod 256)}).ToArray(), AddressOf device.Take)
            StartDownload(form)
            toDevice({&HAA, 0, &HFF, &HFD, &H39})
            Dim half As Integer
            Do While Field(form, "message_sent")
                If form.partNo = 271 Then half = form.ProgressBar1.Value
                toDevice(New Byte() {&HAA, &H42, &HFF, &HFD, &H33}.Concat(CType(Field(form, "obuf"), Byte()).Take(66)).ToArray())
                Tick(form)
            Loop

            Assert.Equal(bin.Skip(2048), CType(Field(device, "flash"), Byte()).Skip(2048))
            Assert.Equal(50, half)
            Assert.Equal(0, form.ProgressBar1.Value)
            Assert.Equal("Download complete.", form.sbpStatus.Text)
            Dim items = form.txtStatus.Items.Cast(Of String)().ToList()
            Assert.Equal(481, items.Count)
            Assert.StartsWith("PART:32 LOADED:     0%", items(0))
            Assert.StartsWith("PART:511 LOADED:     100%", items(479))
            Assert.EndsWith("MESFAIL:0", items(479))
        End Using
    End Sub

    <Fact>
    Public Sub UnansweredPartIsSentAgainUntilMaxFailThenTheDownloadStops()
        Using form As New ZALNOLIA.frmMain
            form.Show()
            StartDownload(form)
            For n = 1 To 15
                ' The device's 250 ms to answer have passed.
                form.GetType.GetField("refTim", flags).SetValue(form, CInt(form.instantTmr()) - 1000)
                Tick(form)
                Assert.Equal(32, form.partNo)
                Assert.Equal(If(n < 15, n + 1, 15), form.txtStatus.Items.Count)
                Assert.Equal(n < 15, Field(form, "message_sent"))
            Next
            Assert.EndsWith("MESFAIL:14", form.txtStatus.Items(14))
            Assert.Equal("Download error.", form.sbpStatus.Text)
            Assert.Equal(0, form.ProgressBar1.Value)
            ' The next tick hands the line back to the receive timer.
            Tick(form)
            Assert.False(form.tmrDownloadSW.Enabled)
            Assert.True(form.tmrRecieveData.Enabled)
        End Using
    End Sub

    ''' <summary>Download chosen once, then the file dialog cancelled: nothing is sent.</summary>
    <Fact>
    Public Sub CancelledFileDialogDownloadsNothing()
        Using form As New ZALNOLIA.frmMain
            form.Show()
            form.dlgOpen.FileName = Path.GetFullPath("firmware.bin")
            Download(form, False)
            Assert.False(CBool(Field(form, "message_sent")))
        End Using
    End Sub
End Class
