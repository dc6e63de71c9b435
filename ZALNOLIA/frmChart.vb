''' <summary>
''' Charts one measurement over one day from reports\report.txt: the radio checked in the report
''' selection (chartForm) gives the data_name, dtpDate the day (today at first, the picker's default).
''' </summary>
Public Class frmChart
    Private dataName, dataText As String

    Private Sub frmChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each rb As RadioButton In chartForm.Controls("GroupBox1").Controls
            If rb.Checked Then
                dataName = rb.Tag
                dataText = rb.Text
            End If
        Next
        drawChart()
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        drawChart()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ctlChart.exportImage()
    End Sub

    ''' <summary>
    ''' The day's rows in time order as [hh:mm, value] pairs; an empty day gives an empty chart.
    ''' </summary>
    Private Sub drawChart()
        Dim dateStr As String = Format(dtpDate.Value, "yyyyMMdd")
        Dim rs As ADODB.Recordset = getReportTXT(dataName, dateStr)
        Dim values(rs.RecordCount - 1, 1) As Object
        Dim i As Integer
        Do While Not rs.EOF
            dateStr = rs.Fields("data_date").Value
            values(i, 0) = formatDateStr(dateStr, dateTypes.hourStr) & ":" & formatDateStr(dateStr, dateTypes.minStr)
            values(i, 1) = Val(rs.Fields("data_value").Value)
            i = i + 1
            rs.MoveNext()
        Loop
        Text = dataText & " - " & Format(dtpDate.Value, "dd.MM.yyyy")
        ctlChart.valuesArray(values)
        ctlChart.drawGraph()
    End Sub
End Class
