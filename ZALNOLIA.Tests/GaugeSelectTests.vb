Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The gauge selection and gauge settings screens. Each test puts J89Y01A.xml back as it was.
''' </summary>
Public Class GaugeSelectTests
    Implements IDisposable

    ''' <summary>
    ''' Kept as raw bytes, so Dispose restores the file exactly, not as a DataSet would write it
    ''' again.
    ''' </summary>
    Private ReadOnly saved As Byte()

    Public Sub New()
        ' Relative paths such as J89Y01A.xml resolve against the current directory, so every test
        ' starts from the test output folder.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        saved = File.ReadAllBytes("J89Y01A.xml")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllBytes("J89Y01A.xml", saved)
    End Sub

    ''' <summary>
    ''' Reads the file anew on each call, so it gives what is on disk now; (0) throws if no row has
    ''' that name.
    ''' </summary>
    Private Shared Function GaugeRow(name As String) As DataRow
        Dim ds As New DataSet
        ds.ReadXml("J89Y01A.xml")
        Return ds.Tables(0).Select("name='" & name & "'")(0)
    End Function

    ''' <summary>Opens Gauge settings on the named gauge (Update's message box needs the resources).</summary>
    Private Shared Function SettingsOf(name As String) As ZALNOLIA.frmGaugeSettings
        ZALNOLIA.modFunctions.LocRM = New Resources.ResourceManager("ZALNOLIA.strResources", GetType(ZALNOLIA.frmMain).Assembly)
        Dim form As New ZALNOLIA.frmGaugeSettings
        form.Show()
        ' FindIndex gives -1 when no item carries that name, which leaves nothing selected; the
        ' tests rely on selecting the item to load that gauge's stored values, as 527 checks.
        form.lstGaugeType.SelectedIndex = form.lstGaugeType.Items.Cast(Of ZALNOLIA.Mylist)().ToList().FindIndex(Function(m) m.ItemData = name)
        Return form
    End Function

    ''' <summary>
    ''' Invokes Control's protected On... method, such as OnLostFocus or OnDoubleClick, so the event
    ''' fires without real focus or mouse input.
    ''' </summary>
    Private Shared Sub Raise(c As Control, method As String)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OKWritesTheVisibleFlagsThatTheGaugeScreenFollows()
        Dim form As New ZALNOLIA.frmGaugeSelect
        form.Show()
        Assert.True(form.chkOP.Checked And form.chkWT.Checked)
        Assert.False(form.chkGVPV.Checked)
        form.chkOP.Checked = False
        form.chkWT.Checked = False
        form.chkGVPV.Checked = True
        form.cmdOK.PerformClick()
        Assert.True(form.IsDisposed)
        ' boxAlarms is never touched here, yet it must still read True after OK.
        Assert.Equal({"False", "False", "True", "True"}, {"OP", "WT", "GVPV", "boxAlarms"}.Select(Function(n) CStr(GaugeRow(n)("visible"))))
        ' The raw text must still hold name as an attribute of gauge.
        Assert.Contains("<gauge name=""OP"">", File.ReadAllText("J89Y01A.xml"))
        ' A new form reads the flags back from the file.
        Dim again As New ZALNOLIA.frmGaugeSelect
        again.Show()
        Assert.False(again.chkOP.Checked Or again.chkWT.Checked)
        Assert.True(again.chkGVPV.Checked And again.chkFL.Checked)
        again.Dispose()
    End Sub

    <Fact>
    Public Sub SelectAllClearGroupInvertAndDefault()
        Dim form As New ZALNOLIA.frmGaugeSelect
        form.Show()
        form.cmdSelectAll.PerformClick()
        Assert.True(form.chkNWVPR.Checked And form.chkGVPV.Checked And form.chkboxStatus.Checked)
        form.cmdClear.PerformClick()
        Assert.False(form.chkGF.Checked Or form.chkOP.Checked Or form.chkboxDigitalClock.Checked)
        form.chkOP.Checked = True
        ' After Clear, a double click on GroupBox3 inverts its boxes: OP goes clear, while WT and
        ' boxDigitalDate become checked; GF and NWF stay clear.
        Raise(form.GroupBox3, "OnDoubleClick")
        Assert.False(form.chkOP.Checked)
        Assert.True(form.chkWT.Checked And form.chkboxDigitalDate.Checked)
        Assert.False(form.chkGF.Checked Or form.chkNWF.Checked)
        ' Default checks GF, OP and WT and clears GVPV and OT, whatever the state before.
        form.cmdDefault.PerformClick()
        Assert.True(form.chkGF.Checked And form.chkOP.Checked And form.chkWT.Checked)
        Assert.False(form.chkGVPV.Checked Or form.chkOT.Checked)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateWritesTheGaugeScaleAndZones()
        Dim form = SettingsOf("OP")
        Assert.Equal(CShort(GaugeRow("OP")("maximum")), form.ctlTestGauge1.maximumValue)
        form.txtMaximum.Text = "12"
        form.txtGreenMinimum.Text = "2"
        form.txtGreenMaximum.Text = "8"
        ' 10000 lies past the new maximum of 12, and 538 checks that it is not stored.
        form.txtYellowMaximum.Text = "10000"
        ' Index 0 is stored as "0" in drawupperred.
        form.cmbShowUpperRed.SelectedIndex = 0
        ' Update ends with a message box.
        PrintTests.AcceptingDialog(AddressOf form.cmdUpdate.PerformClick)
        ' The test gauge takes the new maximum at once.
        Assert.Equal(12S, form.ctlTestGauge1.maximumValue)
        Dim row = GaugeRow("OP")
        Assert.Equal({"12", "2", "8", "0"}, {row("maximum"), row("greenminimum"), row("greenmaximum"), row("drawupperred")})
        Assert.NotEqual("10000", row("yellowmaximum"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateKeepsTheStoredValueOfANonNumericOrEmptyField()
        Dim stored = GaugeRow("OP")
        Dim form = SettingsOf("OP")
        ' "x1" is not numeric and "" is empty, so both keep their stored values, while "7" is
        ' written.
        form.txtMaximum.Text = "x1"
        form.txtGreenMinimum.Text = ""
        form.txtGreenMaximum.Text = "7"
        PrintTests.AcceptingDialog(AddressOf form.cmdUpdate.PerformClick)
        Assert.Equal(CShort(stored("maximum")), form.ctlTestGauge1.maximumValue)
        Dim row = GaugeRow("OP")
        Assert.Equal({stored("maximum"), stored("greenminimum"), "7"}, {row("maximum"), row("greenminimum"), row("greenmaximum")})
        form.Dispose()
    End Sub

    <Fact>
    Public Sub OpensWithAnEmptyListWithoutTheDataFile()
        ' A fresh empty temporary folder as current directory means J89Y01A.xml cannot be found.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Directory.SetCurrentDirectory(folder.FullName)
        Try
            Dim form As New ZALNOLIA.frmGaugeSettings
            form.Show()
            Assert.Equal(0, form.lstGaugeType.Items.Count)
            ' Load runs on past the empty list: gauge 2 loses its frame.
            Assert.Equal(0S, form.ctlTestGauge2.border)
            form.Dispose()
        Finally
            ' The directory is restored first so later tests find the file again, then the empty
            ' folder goes.
            Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
            folder.Delete()
        End Try
    End Sub

    <Fact>
    Public Sub MinAndMaxApplyOnLostFocusOnlyWhenNumericAndAShort()
        Dim form As New ZALNOLIA.frmGaugeSettings
        form.Show()
        ' No gauge is selected; the text boxes drive all three test gauges.
        Dim max = form.ctlTestGauge3.maximumValue
        form.txtMaximum.Text = "abc"
        Raise(form.txtMaximum, "OnLostFocus")
        Assert.Equal(max, form.ctlTestGauge3.maximumValue)
        ' 20000 fits a Short and reaches all three gauges.
        form.txtMaximum.Text = "20000"
        Raise(form.txtMaximum, "OnLostFocus")
        Assert.Equal({20000S, 20000S, 20000S}, {form.ctlTestGauge1.maximumValue, form.ctlTestGauge2.maximumValue, form.ctlTestGauge3.maximumValue})
        form.txtMinimum.Text = "-50"
        Raise(form.txtMinimum, "OnLostFocus")
        ' An empty minimum is ignored, so -50 stays.
        form.txtMinimum.Text = ""
        Raise(form.txtMinimum, "OnLostFocus")
        Assert.Equal(-50S, form.ctlTestGauge2.minimumValue)
        ' 40000 and -40000 lie outside the Short range of -32768 to 32767, so neither is applied
        ' and the maximum stays 20000 and the minimum -50.
        form.txtMaximum.Text = "40000"
        Raise(form.txtMaximum, "OnLostFocus")
        form.txtMinimum.Text = "-40000"
        Raise(form.txtMinimum, "OnLostFocus")
        Assert.Equal({20000S, -50S}, {form.ctlTestGauge1.maximumValue, form.ctlTestGauge1.minimumValue})
        form.Dispose()
    End Sub
End Class
