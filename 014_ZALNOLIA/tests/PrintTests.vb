Imports System.IO
Imports System.Drawing.Printing

''' <summary>
''' File > Print of each list, through the program's own path: the text file it writes in the
''' working folder and the pages PrintDocument1 draws (to a preview, not to the printer).
''' </summary>
Public Class PrintTests
    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    ''' <summary>Clicks Print, answers its dialog with OK/Yes, returns the printed text.</summary>
    Private Shared Function Print(form As ZALNOLIA.frmMain, file As String) As String
        Dim preview As New PreviewPrintController
        form.PrintDocument1.PrintController = preview
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f IsNot form Then t.Stop() : f.DialogResult = If(f.AcceptButton Is Nothing, DialogResult.Yes, DialogResult.OK) : Exit For
                               Next
                           End Sub
        t.Start()
        form.MenuItem8.PerformClick()
        t.Dispose()
        Assert.Single(preview.GetPreviewPageInfo())
        Print = System.IO.File.ReadAllText(file)
        System.IO.File.Delete(file)
    End Function

    <Fact>
    Public Sub PrintsEachListItsRowsUnderItsHeader()
        Dim form As New ZALNOLIA.frmMain
        form.Show()
        Application.DoEvents()
        Dim d = Now.ToString("dd.MM.yyyy")

        form.txtStatus.Items.AddRange({"first message", "second message"})
        Assert.Equal("Message screen " & d & vbCrLf & New String("*"c, 76) & vbCrLf & "first message" & vbCrLf & "second message" & vbCrLf, Print(form, "blackScreen.txt"))

        form.btnChange.PerformClick()
        Dim text = Print(form, "list.txt").Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"Station list " & d, "No)   City              Area              Site ID              Status"}, {text(0), text(2)})
        Assert.Equal("1)   Ankara            Merkez            SITE0001             Normal", text(3))
        Assert.Equal(form.lstNoktalar.Items.Count + 4, text.Length)

        form.lstNoktalar.Visible = False
        form.lstGelenAramalar.Visible = True
        form.lstGelenAramalar.Items.Add(New ListViewItem({"1", "SITE0001", "10:15", "Low oil,High temp"}))
        form.lstGelenAramalar.Items.Add(New ListViewItem({"2", "SITE0002", "11:30", "Mains fail"}))
        Assert.Equal("Incoming alarms " & d & vbCrLf & New String("*"c, 76) & vbCrLf &
                     "No)   Site ID                Time     Alarms" & vbCrLf &
                     "1)   SITE0001               10:15    Low oil" & vbCrLf & New String(" "c, 37) & "High temp" & vbCrLf &
                     "2)   SITE0002               11:30    Mains fail" & vbCrLf, Print(form, "alarms.txt"))
        form.Dispose()
    End Sub
End Class
