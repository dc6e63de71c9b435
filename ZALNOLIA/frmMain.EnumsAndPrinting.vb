' Builds a text report from whichever list is on screen and prints it. The report is written to a
' text file by yazdir, which reopens that file into fileToPrint with a fixed-width font and starts
' PrintDocument1. The PrintPage handler then reads that shared reader a page at a time. The
' command buttons send messageTypes codes through SendMessage, and ListViewComparer orders
' ListView rows by one column's text.
#Region "Imports"
Imports System.IO
Imports Microsoft.VisualBasic
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Enum webMessageTypes
        web_message_login = 1
        web_message_update_version = 2
    End Enum
    ''' <summary>
    ''' Members carry explicit numeric values, and the command handlers below pass members of this
    ''' enum to SendMessage.
    ''' </summary>
    Enum messageTypes
        message_genset_basic_parameters = 31
        message_mains_basic_parameters = 32
        message_genset_power_parameters = 33
        message_mains_power_parameters = 34
        message_set_date_time = 40
        message_memory_write = 51
        message_memory_write_ok = 52
        message_memory_read = 53
        message_memory_read_data = 54
        message_reset = 55
        message_unconditional_start_to_flash_download = 57
        message_background_start_command = 59
    End Enum
    Private Enum notifyMessage
        warning = 0
        info = 1
        update = 2
    End Enum
   
#Region "Declarations"
#End Region
    ' ============================ YAZDIRMA KODLARI =======================================

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim gunCount As String
        Dim ayCount As String
        Dim yilCount As String
        Dim gelenNesneCount As String = ""
        Dim i As Integer
        Dim printText As String = ""
        Dim m As Integer
        Dim k As Integer
        i = 0

        ' The header date comes from today when the archive box is unchecked and from
        ' DateTimePicker1 when it is checked. Single digits are padded, so 7 becomes "07".
        If ChkBoxArsiv.Checked = False Then

            gunCount = Now.Day.ToString
            ayCount = Now.Month.ToString
            yilCount = Now.Year.ToString

            If gunCount.Length = 1 Then
                gunCount = "0" & gunCount
            End If
            If ayCount.Length = 1 Then
                ayCount = "0" & ayCount
            End If

            If yilCount.Length = 1 Then
                yilCount = "0" & yilCount
            End If

        Else
            gunCount = DateTimePicker1.Value.Day.ToString
            ayCount = DateTimePicker1.Value.Month.ToString
            yilCount = DateTimePicker1.Value.Year.ToString

            If gunCount.Length = 1 Then
                gunCount = "0" & gunCount
            End If
            If ayCount.Length = 1 Then
                ayCount = "0" & ayCount
            End If

            If yilCount.Length = 1 Then
                yilCount = "0" & yilCount
            End If
        End If

        ' Only one list visible picks a branch, and the status-screen report always stamps today's
        ' date. When both lists are visible, no branch matches and nothing is printed.
        If lstNoktalar.Visible = False And lstGelenAramalar.Visible = False Then

            gunCount = Now.Day.ToString
            ayCount = Now.Month.ToString
            yilCount = Now.Year.ToString

            If gunCount.Length = 1 Then
                gunCount = "0" & gunCount
            End If
            If ayCount.Length = 1 Then
                ayCount = "0" & ayCount
            End If

            If yilCount.Length = 1 Then
                yilCount = "0" & yilCount
            End If

            printText &= LocRM.GetString("strPrintScreen") & " " & gunCount & "." & ayCount & "." & yilCount & vbCrLf
            printText &= "****************************************************************************" & vbCrLf

            For Each item As String In txtStatus.Items

                printText &= item & vbCrLf
            Next

            ' The status-screen report asks for a Yes/No confirmation instead of showing
            ' PrintDialog1, so no printer can be chosen for it.
            If MsgBox(LocRM.GetString("strPrint"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call yazdir("blackScreen.txt", printText)
                printText = ""
            Else
                printText = ""
                Exit Sub
            End If


        ElseIf lstNoktalar.Visible = True And lstGelenAramalar.Visible = False Then
            ' An empty list returns before the dialog, so no header-only page is printed.
            If lstNoktalar.Items.Count = 0 Then Exit Sub
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                printText &= LocRM.GetString("strPrintList") & " " & gunCount & "." & ayCount & "." & yilCount & vbCrLf
                printText &= "****************************************************************************" & vbCrLf
                printText &= LocRM.GetString("strPrintListHead") & vbCrLf
                For m = 0 To lstNoktalar.Items.Count - 1
                    ' Each row prints columns 1, 2, 3, 5 and 11 of the ListView item, padded to
                    ' fixed widths. These widths keep the columns aligned only because the output
                    ' uses a monospaced font.
                    printText &= lstNoktalar.Items(m).SubItems(1).Text & ")   " & sunaTamamla(lstNoktalar.Items(m).SubItems(2).Text, 17) & sunaTamamla(lstNoktalar.Items(m).SubItems(3).Text, 17) & sunaTamamla(lstNoktalar.Items(m).SubItems(5).Text, 20) & lstNoktalar.Items(m).SubItems(11).Text & vbCrLf
                Next
                Call yazdir("list.txt", printText)
                printText = ""
            End If

        ElseIf lstNoktalar.Visible = False And lstGelenAramalar.Visible = True Then
            If lstGelenAramalar.Items.Count = 0 Then Exit Sub
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim alarmParts As String()

                printText &= LocRM.GetString("strPrintAlarms") & " " & gunCount & "." & ayCount & "." & yilCount & vbCrLf
                printText &= "****************************************************************************" & vbCrLf

                For m = 0 To lstGelenAramalar.Items.Count - 1

                    If m = 0 Then
                        printText &= LocRM.GetString("strPrintAlarmHead") & vbCrLf
                    End If
                        ' gelenNesneCount first holds the row prefix: number, padded column 1 and
                        ' padded column 2. Its length is recorded before any alarm text is
                        ' appended, and that length becomes the indent.
                        gelenNesneCount = lstGelenAramalar.Items(m).SubItems(0).Text & ")   " & sunaTamamla(lstGelenAramalar.Items(m).SubItems(1).Text, 22) & sunaTamamla(lstGelenAramalar.Items(m).SubItems(2).Text, 8)
                        Dim gelenNesneUzunluk As Integer
                        gelenNesneUzunluk = gelenNesneCount.Length
                        ' Column 3 holds comma-separated alarms. The first one goes on the prefix
                        ' line, and each later one goes on its own line, indented by the prefix
                        ' length so it lines up under the first. With a 40-character prefix, "A,B"
                        ' prints "A" after the prefix and then 40 spaces followed by "B".
                        alarmParts = Split(lstGelenAramalar.Items(m).SubItems(3).Text, ",")
                        gelenNesneCount &= alarmParts(0) & vbCrLf

                        For i = 1 To UBound(alarmParts)
                            For k = 0 To gelenNesneUzunluk - 1
                                alarmParts(i) = " " & alarmParts(i)
                            Next
                            k = 0
                            gelenNesneCount = gelenNesneCount & alarmParts(i) & vbCrLf
                        Next

                        ' i is reset because it is reused as the loop counter for the next row's
                        ' alarm parts.
                        i = 0

                        printText &= gelenNesneCount


                Next

                Call yazdir("alarms.txt", printText)
                gelenNesneCount = ""
                printText = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Pads a shorter string with spaces up to kaca + 1 characters, which leaves at least one space
    ''' before the next column. For example, "ABC" with kaca 17 runs j from 0 to 14, adding 15
    ''' spaces for a length of 18. A string of length kaca or longer is returned unchanged, with no
    ''' separating space.
    ''' </summary>
    Private Function sunaTamamla(ByVal txtgelen As String, ByVal kaca As Integer) As String

        Dim j As Integer
        Dim txtTam As String = txtgelen

        j = 0
        If (kaca - txtgelen.Length) > 0 Then

            For j = 0 To kaca - txtgelen.Length
                txtTam &= " "
            Next
        Else
            txtTam = txtgelen
        End If

        Return txtTam

    End Function
    Private Sub yazdir(ByVal pathYol As String, ByVal textToYaz As String)

        ' bir dosyayı open eder, yazar, ve print ederiz.


        ' write out to a sequential access file
        If File.Exists(pathYol) Then
            ' The old file is deleted first so OpenOrCreate starts empty, so no tail of a longer
            ' earlier report is left behind. The Seek to the end then stays at position 0.
            File.Delete(pathYol)
        End If
        Dim theStream As New FileStream(pathYol, FileMode.OpenOrCreate)

        ' create a StreamWriter to write text to the 
        ' file 
        Dim theWriter As New StreamWriter(theStream)

        ' set the stream position to the end of file
        theWriter.BaseStream.Seek(0, SeekOrigin.End)

        ' write the text to the file
        theWriter.Write(textToYaz)

        ' write the data to the file
        theWriter.Flush()

        ' close the stream
        theStream.Close()
        theWriter = Nothing
        theStream = Nothing

        ' fileToPrint and printFont must be set before Print, because PrintDocument.Print raises
        ' PrintPage synchronously and that handler reads lines from this reader with this font.
        fileToPrint = New StreamReader(pathYol)

        printFont = New Font("Courier New", 10)

        ' The reader is closed even when printing fails, so the next print can delete the file.
        Try
            PrintDocument1.Print()
        Finally
            fileToPrint.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs once per page and continues reading from where the previous page stopped in the shared
    ''' fileToPrint reader. The page therefore depends on the reader's position left by earlier
    ''' pages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim x As Single = 0
        Dim y As Single = 0
        Dim linesPerPage As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim line As String = Nothing

        ' Mono draws on a CUPS page in points, not hundredths of an inch, and keeps the transform from
        ' page to page: scaled back here, long rows and full pages stay on the paper.
        If Environment.OSVersion.Platform = PlatformID.Unix Then e.Graphics.ResetTransform() : e.Graphics.ScaleTransform(0.72F, 0.72F)
        '// calculate the number of lines per page
        linesPerPage = e.MarginBounds.Height / _
            printFont.GetHeight(e.Graphics)
        '// print each line of the file
        While count < linesPerPage
            line = fileToPrint.ReadLine()
            If line Is Nothing Then
                Exit While
            End If

            ' Each line sits one font height below the previous one, measured from the top margin
            ' rather than from the page edge.
            y = topMargin + (count * printFont.GetHeight(e.Graphics))
            e.Graphics.DrawString(line, printFont, _
            Brushes.Black, leftMargin, y, New StringFormat())

            count += 1
        End While

        ' A non-Nothing line means the page filled; another page is requested only when the file
        ' has more lines, so a file that ends exactly at the page bottom gets no empty page.
        If line IsNot Nothing AndAlso fileToPrint.Peek() <> -1 Then
            '// if more lines exist, print another page
            e.HasMorePages = True
        End If
    End Sub

#Region "Reset Et Cmd, Background Start Cmd, Start Download Mode Cmd, Download Software Cmd"
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        SendMessage(messageTypes.message_reset, "")
    End Sub

    ''' <summary>
    ''' The command sends no payload: the empty string is passed as the message body.
    ''' </summary>
    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click
        SendMessage(messageTypes.message_background_start_command, "")
    End Sub

    Private Sub cmdDownloadMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadMode.Click
        ' The timers are switched before the command is sent, so the download timer is already
        ' running and the receive timer is stopped when the message goes out.
        firmWareDownloadEdiyor = True
        tmrRecieveData.Enabled = False
        tmrDownloadSW.Enabled = True

        SendMessage(messageTypes.message_unconditional_start_to_flash_download, "")

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        dlgOpen.Filter = "BIN " & LocRM.GetString("strFiles") & "(*.BIN)|*.bin"
        ' A cancelled dialog keeps the file name chosen before, so only OK goes on to the download.
        If dlgOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        DATA_NAME = dlgOpen.FileName
        ' An empty file name ends the handler before anything is sent or the timeout counter is
        ' touched.
        If DATA_NAME = "" Then Exit Sub
        ' The broadcast is sent only when at least one client is connected. The local download
        ' below starts either way.
        If server.GetAllClients.Count > 0 Then server.SendToAllClients("message_memory_write|")
        ' The timeout counter is reset to 0 before downloadSoftware, so a new download does not
        ' inherit a count from an earlier attempt.
        timeOutControl = 0
        downloadSoftware()
    End Sub
#End Region

#Region "Gereksiz Kodlar"

    Private Sub GroupBox9_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox9.Enter

    End Sub

    Private Sub grpModem_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpModem.Enter

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub txtMerkez_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMerkez.TextChanged

    End Sub

    Private Sub txtMainAlan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMainAlan.TextChanged

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' While archive mode is on, picking a new date immediately reruns btnChange_Click with the
        ' same sender and arguments. With archive off, a date change does nothing.
        If ChkBoxArsiv.Checked Then btnChange_Click(sender, e)
    End Sub
#End Region

End Class

#Region " Siralama "
    ' Sıralama için kullanılacak yardımcı.
    Friend Class ListViewComparer
        Implements IComparer
        ''' <summary>
        ''' m_ColumnNumber is the zero-based SubItems index to compare, and m_SortOrder selects
        ''' whether the result is reversed.
        ''' </summary>
        Private m_ColumnNumber As Integer
        Private m_SortOrder As SortOrder

        Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
            m_ColumnNumber = column_number
            m_SortOrder = sort_order
        End Sub

        ' ListViewItemComparer'ı karşılaştır
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = CType(x, ListViewItem)
            Dim item_y As ListViewItem = CType(y, ListViewItem)

            ' sıralama şekli belirleniyor ve üretiliyor
            Dim string_x As String
            ' A row with fewer subitems than the column index is treated as an empty string, so
            ' short rows sort first in ascending order instead of throwing.
            If item_x.SubItems.Count <= m_ColumnNumber Then
                string_x = ""
            Else
                string_x = item_x.SubItems(m_ColumnNumber).Text
            End If

            Dim string_y As String
            If item_y.SubItems.Count <= m_ColumnNumber Then
                string_y = ""
            Else
                string_y = item_y.SubItems(m_ColumnNumber).Text
            End If

            ' Descending order swaps the arguments instead of negating the result. The comparison
            ' is text-based and culture-aware, so "10" sorts before "9".
            If m_SortOrder = Windows.Forms.SortOrder.Ascending Then
                Return String.Compare(string_x, string_y)
            Else
                Return String.Compare(string_y, string_x)
            End If
        End Function
    End Class
#End Region
