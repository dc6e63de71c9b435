Imports System.IO
Imports System.Reflection
Imports ZALNOLIA
Imports ZALNOLIA.modFunctions

''' <summary>
''' Runs from the test output folder (see MainFormTests) and keeps reports/report.txt as it found it.
''' </summary>
Public Class ReportTests
    Implements IDisposable
    Private Const header As String = "data_name|data_value|data_date"
    ''' <summary>
    ''' Holds the contents found before the test, or Nothing when no file existed; Dispose restores
    ''' or deletes the file to match, once per test instance.
    ''' </summary>
    Private ReadOnly saved As String

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Directory.CreateDirectory("reports")
        If File.Exists(reportFile) Then saved = File.ReadAllText(reportFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If saved Is Nothing Then File.Delete(reportFile) Else File.WriteAllText(reportFile, saved)
    End Sub

    ''' <summary>
    ''' With no arguments it reads a private instance field; otherwise it invokes the private
    ''' instance method of that name, which must not be overloaded.
    ''' </summary>
    Private Shared Function Reach(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        If args.Length = 0 Then Return target.GetType.GetField(name, flags).GetValue(target)
        Return target.GetType.GetMethod(name, flags).Invoke(target, args)
    End Function

    <Fact>
    Public Sub LoggedLiveValuesComeBackInTheChartOfTheirDay()
        Dim main As New frmMain
        main.Show()
        File.WriteAllText(reportFile, header & vbNewLine & "WT|50|20000101120000" & vbNewLine)
        gaugeVariables("WT") = "waterTemperature"
        gaugeVariables("OP") = "oilPressure"
        For Each v In {81.5, 83.25}
            waterTemperature = v
            ' The two Nothing arguments serve as sender and event arguments; each call is expected
            ' to log the current waterTemperature under WT.
            Reach(main, "tmrLogXML_Elapsed", Nothing, Nothing)
        Next
        reg_language = "_en"
        Dim sel As New frmReportSelect
        ' frmChart reads the checked radio button from chartForm's GroupBox1, so chartForm must
        ' point at this selection form.
        chartForm = sel
        sel.Show()
        Assert.Equal("Coolant Temperature", sel.chkWT.Text)
        sel.chkWT.Checked = True
        sel.cmdOK.PerformClick()
        Dim chart = Application.OpenForms.OfType(Of frmChart).Single
        ' The chart opens on today, so only the two logged values appear, in logging order.
        Assert.Equal({81.5, 83.25}, CType(Reach(chart.ctlChart, "values"), Double()))
        Assert.Matches("^\d\d:\d\d$", CType(Reach(chart.ctlChart, "labels"), String())(1))
        chart.Close()
        sel.Close()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ReportRowsComeByNameAndDayInDateOrder()
        ' WT rows of 20240102 sorted by time give 08:00 as 1, 09:30 as 2 and 12:00 as 3; the OP
        ' row and the next day's row drop out.
        File.WriteAllText(reportFile, String.Join(vbNewLine, {header, "WT|3|20240102120000", "OP|9|20240102110000", "WT|1|20240102080000", "WT|7|20240103080000", "WT|2|20240102093000"}))
        Dim rs = getReportTXT("WT", "20240102")
        Dim got As New List(Of String)
        Do While Not rs.EOF
            got.Add(rs.Fields("data_value").Value)
            rs.MoveNext()
        Loop
        Assert.Equal({"1", "2", "3"}, got)
        ' Index 1 returns the second row of the same ordered set, so the index counts from zero.
        Assert.Equal("2", getReport("WT", "20240102", 1).Fields("data_value").Value)
        Assert.Equal("02.01.2024 09 30", formatDateStr("20240102093000", dateTypes.dateStr) & " " & formatDateStr("20240102093000", dateTypes.hourStr) & " " & formatDateStr("20240102093000", dateTypes.minStr))
    End Sub

    <Fact>
    Public Sub TimerTrimsTheReportBelowMaxDataSizeThenLogs()
        Dim main As New frmMain
        main.Show()
        ' Rows 1 to 200 take 21, 22 or 23 bytes with CRLF, 4492 bytes in all, well above the 2000
        ' limit set below.
        File.WriteAllText(reportFile, header & vbNewLine & String.Concat(Enumerable.Range(1, 200).Select(Function(i) "WT|" & i & "|20000102" & i.ToString("000000") & vbNewLine)))
        gaugeVariables("WT") = "waterTemperature"
        Dim oldMax = maxDataSize
        maxDataSize = 2000
        Reach(main, "tmrLogXML_Elapsed", Nothing, Nothing)
        maxDataSize = oldMax
        main.Dispose()
        Dim lines = File.ReadAllLines(reportFile)
        ' Seeded dates start with 2000, which marks them apart from the header and from the row
        ' logged today.
        Dim kept = lines.Where(Function(l) l.Contains("|2000")).ToArray
        Assert.Equal(header, lines(0))
        Assert.Equal(kept, lines.Skip(1).Take(kept.Length))
        Assert.InRange(kept.Sum(Function(l) l.Length + 2), 1000, 2000)
        ' The newest seeded row survives, so trimming drops rows from the oldest end.
        Assert.Equal("WT|200|20000102000200", kept.Last)
        ' Str gives a positive number a leading space, hence Trim.
        Assert.Contains(lines.Skip(kept.Length + 1), Function(l) l.StartsWith("WT|" & Str(waterTemperature).Trim & "|" & Format(Now, "yyyyMMdd")))
    End Sub

    <Fact>
    Public Sub OkWithNoChoiceSaysErrGraphSelectAndOpensNoChart()
        Dim main As New frmMain
        main.Show()
        Dim sel As New frmReportSelect
        sel.Show()
        Dim boxes As New List(Of Form)
        Dim t As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler t.Tick, Sub()
                               ' The forms are copied to an array first, since closing a form
                               ' changes OpenForms during enumeration.
                               For Each f As Form In Application.OpenForms.OfType(Of Form).Where(Function(x) x.Modal).ToArray
                                   boxes.Add(f)
                                   f.Close()
                               Next
                           End Sub
        Assert.False(sel.GroupBox1.Controls.OfType(Of RadioButton).Any(Function(r) r.Checked))
        sel.cmdOK.PerformClick()
        t.Dispose()
        ' Exactly one box must have opened, and its private msgbox_text field holds the text it
        ' showed.
        Assert.Equal(LocRM.GetString("errGraphSelect"), Reach(boxes.Single, "msgbox_text"))
        Assert.Empty(Application.OpenForms.OfType(Of frmChart))
        sel.Close()
        main.Dispose()
    End Sub
End Class
