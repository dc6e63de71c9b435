Imports System.IO
Imports System.Drawing.Printing

''' <summary>
''' File > Print of each list, through the program's own path: the text file it writes in the
''' working folder and the pages PrintDocument1 draws (to a preview, not to the printer).
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' Relative file names such as blackScreen.txt resolve against the current directory, so it is
    ''' set to the test output folder.
    ''' </summary>
    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    ''' <summary>Runs click and answers the first modal dialog it opens: Yes to a message box, else OK.</summary>
    Friend Shared Sub AcceptingDialog(click As Action)
        ' The click blocks in the dialog's modal loop, which still pumps messages, so Tick runs
        ' during that loop and can answer the dialog.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   ' Stopping the timer first means only one dialog is answered;
                                   ' setting DialogResult on a modal form closes it and makes
                                   ' ShowDialog return that result.
                                   If f.Modal Then t.Stop() : f.DialogResult = If(f.GetType.Name = "MessageBoxForm", DialogResult.Yes, DialogResult.OK) : Exit For
                               Next
                           End Sub
        t.Start()
        click()
        t.Dispose()
    End Sub

    ''' <summary>Clicks Print, answers its dialog, returns the printed text.</summary>
    Private Shared Function Print(form As ZALNOLIA.frmMain, file As String) As String
        ' The preview controller renders pages in memory, one page info entry per page, so nothing
        ' reaches a printer.
        Dim preview As New PreviewPrintController
        form.PrintDocument1.PrintController = preview
        AcceptingDialog(AddressOf form.MenuItem8.PerformClick)
        Assert.Single(preview.GetPreviewPageInfo())
        ' Deleting the file keeps a later call from reading this call's output.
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
        ' The expected layout is a title with the date, 76 asterisks, then one line per item, each
        ' ending in CRLF.
        Assert.Equal("Message screen " & d & vbCrLf & New String("*"c, 76) & vbCrLf & "first message" & vbCrLf & "second message" & vbCrLf, Print(form, "blackScreen.txt"))

        ' The expected title follows whichever list is visible.
        form.lstNoktalar.Visible = True
        form.lstNoktalar.Items.Add(New ListViewItem({"1", "1", "Ankara", "Merkez", "1001", "SITE0001", "5550001", "705", "2020", "Santral 1", "Station 1", "Normal"}))
        form.lstNoktalar.Items.Add(New ListViewItem({"2", "2", "Izmir", "Bornova", "1002", "SITE0002", "5550002", "705", "2021", "Santral 2", "Station 2", "Alarm !"}))
        ' Of the twelve columns, the rows keep number, city, area, site ID and status, padded to
        ' 18, 18 and 21 characters.
        Assert.Equal("Station list " & d & vbCrLf & New String("*"c, 76) & vbCrLf &
                     "No)   City              Area              Site ID              Status" & vbCrLf &
                     "1)   Ankara            Merkez            SITE0001             Normal" & vbCrLf &
                     "2)   Izmir             Bornova           SITE0002             Alarm !" & vbCrLf, Print(form, "list.txt"))

        form.lstNoktalar.Visible = False
        form.lstGelenAramalar.Visible = True
        form.lstGelenAramalar.Items.Add(New ListViewItem({"1", "SITE0001", "10:15", "Low oil,High temp"}))
        form.lstGelenAramalar.Items.Add(New ListViewItem({"2", "SITE0002", "11:30", "Mains fail"}))
        ' The alarm column starts 5 + 23 + 9 = 37 characters in, so the comma-split second alarm
        ' gets its own line, indented by 37 spaces.
        Assert.Equal("Incoming alarms " & d & vbCrLf & New String("*"c, 76) & vbCrLf &
                     "No)   Site ID                Time     Alarms" & vbCrLf &
                     "1)   SITE0001               10:15    Low oil" & vbCrLf & New String(" "c, 37) & "High temp" & vbCrLf &
                     "2)   SITE0002               11:30    Mains fail" & vbCrLf, Print(form, "alarms.txt"))
        form.Dispose()
    End Sub
End Class
