Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Reflection

''' <summary>
''' The gauge screen reads and writes J89Y01A.xml beside the running program (Application.StartupPath),
''' which under the test runner is the test host's folder: each test puts a fresh copy there and
''' removes it when done. The strings come from LocRM, which the main window's init otherwise sets.
''' </summary>
Public Class GaugeScreenTests
    Implements IDisposable

    Private ReadOnly xmlPath As String = Path.Combine(Application.StartupPath, "J89Y01A.xml")

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        File.Copy("J89Y01A.xml", xmlPath, True)
        ZALNOLIA.modFunctions.LocRM = New Resources.ResourceManager("ZALNOLIA.strResources", GetType(ZALNOLIA.frmMain).Assembly)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(xmlPath)
    End Sub

    Private Shared Function OpenGauges() As ZALNOLIA.frmShowGauges
        Dim form As New ZALNOLIA.frmShowGauges
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Calls a private handler of the form, as its event would.</summary>
    Private Shared Sub Raise(form As Object, handler As String, sender As Object, e As EventArgs)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {sender, e})
    End Sub

    ''' <summary>Mono clips DrawToBitmap to the control's bounds in its parent, so the control is moved to 0,0 first.</summary>
    Private Shared Function Paint(ctl As Control) As Bitmap
        Dim bmp As New Bitmap(ctl.Width, ctl.Height)
        ctl.Location = Point.Empty
        ctl.DrawToBitmap(bmp, New Rectangle(0, 0, ctl.Width, ctl.Height))
        Return bmp
    End Function

    <Fact>
    Public Sub GaugeScreenShowsTheLiveValues()
        ' The main window's init writes reports/report.txt before it fills the gauge dictionaries.
        Directory.CreateDirectory("reports")
        Dim main As New ZALNOLIA.frmMain
        main.Show()
        Application.DoEvents()
        ZALNOLIA.modFunctions.generatorVoltagePhaseU = 231
        ZALNOLIA.modFunctions.alarmString = "STOP: Low oil pressure,"
        Dim form = OpenGauges()
        Assert.True(ZALNOLIA.modFunctions.GaugeAcik)
        ZALNOLIA.modFunctions.updateGaugeValues(form)
        Assert.Equal(231.0, CObj(form.Controls("GVPU")).getGaugeValue())
        Assert.Null(form.Controls("GVPV"))
        Assert.Equal("STOP: Low oil pressure", form.txtAlarms.Text.Trim())
        Assert.False(form.picCurtain.Visible)
        Dim label = form.Controls("lblGVPU"), gauge = form.Controls("GVPU")
        Assert.InRange(label.Left + label.Width / 2 - gauge.Left - gauge.Width / 2, -1, 1)
        form.Close()
        main.Dispose()
        Assert.False(ZALNOLIA.modFunctions.GaugeAcik)
    End Sub

    <Theory>
    <InlineData("1", True)>
    <InlineData("0", False)>
    Public Sub ZoneIsPaintedOnlyWhenItsFlagIsOne(flag As String, painted As Boolean)
        Dim data As New DataSet
        data.ReadXml(xmlPath)
        data.Tables(0).Select("name='OP'")(0)("drawgreen") = flag
        data.WriteXml(xmlPath)
        Dim form = OpenGauges()
        Dim bmp = Paint(form.Controls("OP"))
        Dim found = False
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                found = found Or bmp.GetPixel(x, y).ToArgb() = Color.LimeGreen.ToArgb()
            Next
        Next
        form.Close()
        Assert.Equal(painted, found)
    End Sub

    <Fact>
    Public Sub ValueBeyondTheScaleIsKeptButDrawnAtTheScaleEnd()
        Dim gauge As New AxminoDor.AxctlGauge() With {.Size = New Size(300, 100)}
        gauge.drawGauge(0, 100, "V")
        gauge.setNeedleValue(150)
        Assert.Equal(150.0, gauge.getGaugeValue())
        Assert.Equal(Color.DeepSkyBlue.ToArgb(), Paint(gauge).GetPixel(290, 10).ToArgb())
        gauge.setNeedleValue(-50)
        Assert.Equal(-50.0, gauge.getGaugeValue())
        Assert.NotEqual(Color.DeepSkyBlue.ToArgb(), Paint(gauge).GetPixel(8, 10).ToArgb())
    End Sub

    ''' <summary>
    ''' Releasing a held control shapes its frame by the control's type name (3:1 for type 6, 5:1
    ''' for type 5, square for type 2, as is for a box); its place in the scrolled form is kept on
    ''' reopening.
    ''' </summary>
    <Theory>
    <InlineData("GKW", "ctlTestGauge_Enter", 408, 136)>
    <InlineData("GTEH", "ctlTestGauge_Enter", 680, 136)>
    <InlineData("GVPU", "ctlTestGauge_Enter", 300, 300)>
    <InlineData("boxStatus", "boxStatus_Click", 314, 150)>
    Public Sub ReleaseShapesTheControlByItsType(name As String, handler As String, width As Integer, height As Integer)
        Dim form = OpenGauges()
        form.chkSwitch.Checked = True
        Dim ctl = form.Controls(name)
        Raise(form, handler, ctl, EventArgs.Empty)
        form.picHandler.SetBounds(100, 100, 314, 150)
        Raise(form, "picHandler_MouseUp", form.picHandler, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(New Size(width, height), ctl.Size)
        Dim bounds = ctl.Bounds
        bounds.Offset(-form.AutoScrollPosition.X, -form.AutoScrollPosition.Y)
        form.Close()
        form = OpenGauges()
        Assert.Equal(bounds, form.Controls(name).Bounds)
        form.Close()
    End Sub

    ''' <summary>getGauge1 hands back the gauge of that name on the form (OP is of the first gauge type) and leaves the form as it was.</summary>
    <Fact>
    Public Sub GetGauge1ReturnsTheGaugeOnTheForm()
        Dim form = OpenGauges()
        Assert.Same(form.Controls("OP"), ZALNOLIA.modFunctions.getGauge1(form, "OP"))
        Assert.False(form.IsDisposed)
        form.Close()
    End Sub
End Class
