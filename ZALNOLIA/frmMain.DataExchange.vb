Imports System.Windows.Forms
Imports System.IO
Imports System.Net.Dns
Imports System.Net

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Form Variables"

#End Region

#Region "Form Functions"
    ''' <summary>
    ''' Reads the received bytes one at a time through a state machine that keeps its place in the
    ''' state field between ticks, so one frame may arrive over several ticks. A frame is SOM,
    ''' length, destination, source, code, length message bytes, then a checksum. The checksum is
    ''' the sum modulo 256 of every byte from SOM through the last message byte. When the checksum
    ''' matches, messageService reads the frame from dest, src, code, len and mesbuf.
    ''' </summary>
    Private Sub tmrRecieveData_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrRecieveData.Elapsed
        Try
            ' timeOutCheck runs only while no modem round is calling.
            If tmrCallModems.Enabled = False Then
                timeOutCheck()
            End If

            ' A timeOutControl of 0 means the idle clock has not started. Seeding it here makes
            ' the 11-second check below measure from this tick and not from midnight. Software
            ' downloads are left out.
            If timeOutControl = 0 And downloadingSoftware = False Then
                timeOutControl = DateAndTime.Timer
            End If

            Dim data As Integer
            Dim byteSum As Integer

            ' Every byte read restarts the idle clock, except during a software download. The
            ' disconnect below therefore fires only after 11 seconds with no bytes at all.
            Do While (ibufLen() > 0)

                If downloadingSoftware = False Then
                    timeOutControl = DateAndTime.Timer
                End If

                data = readIbuf()

                Select Case state
                    Case 0
                        ' Bytes before SOM are dropped. The SOM byte itself starts the checksum.
                        If data = SOM Then
                            cs = data
                            state = 1
                        End If
                    Case 1 ' ln
                        ' A length over 66 throws the frame away and waits for the next SOM. This
                        ' keeps ptr inside the 101-byte mesbuf.
                        If data <= 66 Then
                            state = 2
                            byteSum = cs + data
                            If byteSum > 255 Then
                                ' Keeps the low byte of the sum by taking its last two hex digits.
                                ' Both values are at most 255, so the sum is at most 510 and has
                                ' no more than three hex digits. For example, cs 200 plus data 100
                                ' is 300, which is &H12C, and "2C" gives 44, the same as 300 mod
                                ' 256.
                                cs = CLng("&H" & Hex(byteSum).Substring(Hex(byteSum).Length - 2, 2))
                            Else
                                cs = byteSum
                            End If
                            len = data
                        Else
                            state = 0
                        End If
                    Case 2 ' dest
                        state = 3
                        byteSum = cs + data
                        If byteSum > 255 Then
                            cs = CLng("&H" & Hex(byteSum).Substring(Hex(byteSum).Length - 2, 2))
                        Else
                            cs = byteSum
                        End If
                        dest = data
                    Case 3 ' src
                        state = 4
                        byteSum = cs + data
                        If byteSum > 255 Then
                            cs = CLng("&H" & Hex(byteSum).Substring(Hex(byteSum).Length - 2, 2))
                        Else
                            cs = byteSum
                        End If
                        src = data
                    Case 4 ' code
                        state = 5
                        byteSum = cs + data
                        If byteSum > 255 Then
                            cs = CLng("&H" & Hex(byteSum).Substring(Hex(byteSum).Length - 2, 2))
                        Else
                            cs = byteSum
                        End If
                        code = data
                        ' ptr counts the message bytes from 0. A frame with length 0 skips the
                        ' message state and goes straight to the checksum.
                        ptr = 0
                        If len = 0 Then
                            state = 6
                        End If
                    Case 5 ' message
                        mesbuf(ptr) = data
                        byteSum = cs + data
                        If byteSum > 255 Then
                            cs = CLng("&H" & Hex(byteSum).Substring(Hex(byteSum).Length - 2, 2))
                        Else
                            cs = byteSum
                        End If
                        ptr += 1
                        ' After len message bytes, the next byte is treated as the checksum.
                        If ptr >= len Then
                            state = 6
                        End If
                    Case 6 ' checksum
                        ' messageService is called only on a checksum match. A mismatch drops the
                        ' frame and is logged only when display is on. Both outcomes return to
                        ' waiting for SOM.
                        If cs = data Then
                            If display = True Then
                                Log(" ", True)
                            End If
                            messageService()
                        Else
                            If display = True Then
                                Log("CS_ERROR")
                            End If
                        End If
                        state = 0
                    Case Else
                        state = 0
                End Select
            Loop

            ' tmrLogXML is started on the first tick that gets this far and is never stopped here.
            If Not tmrLogXML.Enabled Then
                tmrLogXML.Enabled = True
            End If

            If downloadingSoftware = False Then
                ' DateAndTime.Timer counts seconds since midnight. More than 11 seconds since the
                ' last byte closes the gauge form if it is open, reports the disconnect and closes
                ' the connection.
                If (DateAndTime.Timer - timeOutControl) > 11 Then
                    System.Diagnostics.Debug.Write("kesildi" & (DateAndTime.Timer - timeOutControl) & vbCrLf)
                    If isGaugeFromOpen Then
                        gaugeForm.Close()
                        Me.Focus()
                    End If
                    WriteMessage(LocRM.GetString("strDisconnected") + " : " + FormatDateTime(Date.Now, DateFormat.GeneralDate))
                    closeConnection()
                    ' Resetting to 0 makes the next tick start a fresh idle clock.
                    timeOutControl = 0
                End If
            End If

            data = 0
            byteSum = 0

        Catch ex As Exception
            ' The frame that failed is dropped: the parser waits for the next AA.
            state = 0
            WriteMessage(" Invalid parameter set in tmrRecieveData: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one entry to alarmString for each character of the reversed 8-character string that
    ''' reads 1. Each entry has the form header, colon, definition, comma. Any character other than
    ''' a digit makes CDbl throw.
    ''' </summary>
    Private Sub FormatAlarm(ByVal alarm As Integer, ByVal index As Integer, Optional ByVal alarmTipi As String = "")
        Dim strAlarm As String
        Dim i As Integer
        Dim alarmHeader As String
        strAlarm = StrReverse(make8BitString(alarm))
        alarmHeader = ""

        ' An alarmTipi other than these three leaves the header empty, so entries start with ": ".
        If alarmTipi = "STOP" Then
            alarmHeader = LocRM.GetString("strAlrmStop")
        End If
        If alarmTipi = "LOADDUMP" Then
            alarmHeader = LocRM.GetString("strAlrmLOADDUMP")
        End If
        If alarmTipi = "WARNING" Then
            alarmHeader = LocRM.GetString("strAlrmWARNING")
        End If

        Select Case index
            Case 1
                ' For alarm byte 1, each position is mapped through MarkIndefDefinitions before
                ' indefDefinitions is indexed.
                For i = 0 To 7
                    If CDbl(strAlarm.Substring(i, 1)) = 1 Then
                        alarmString = alarmString & alarmHeader & ": " & indefDefinitions(MarkIndefDefinitions(i)) & ","
                    End If
                Next
            Case 2, 3, 4
                For i = 0 To 7
                    If CDbl(strAlarm.Substring(i, 1)) = 1 Then
                        ' Bytes 2 to 4 use consecutive blocks of internalAlarmDefinitions: byte 2
                        ' uses 0 to 7, byte 3 uses 8 to 15 and byte 4 uses 16 to 23. For example,
                        ' index 3 with position 5 reads entry 13.
                        alarmString = alarmString & alarmHeader & ": " & internalAlarmDefinitions(((index - 2) * 8 + i)) & ","
                        Debug.WriteLine("ALARM STRINGI :  Þu bitte" & i & "  : Þu numarada" & (index - 2) * 8 + i)
                    End If
                Next
            Case 5
            Case 9
                For i = 0 To 7
                    If CDbl(strAlarm.Substring(i, 1)) = 1 Then
                        alarmString = alarmString & alarmHeader & ": " & internalAlarmDefinitions(((index - 2) * 8 + i)) & ","
                        Debug.WriteLine("ALARM STRINGI :  Þu bitte" & i & "  : Þu numarada" & (index - 2) * 8 + i)
                    End If
                Next

        End Select

    End Sub
    ''' <summary>
    ''' Logs this computer in to the web server with the company id, host name and first local
    ''' address. It stores the returned id in serverId, and a nonzero serverId is what
    ''' webServerExchange treats as logged in. It does nothing unless SendInfintern is set. Any
    ''' failure is reported through WriteMessage instead of being thrown.
    ''' </summary>
    Private Sub connectToWebServer()
        Dim addresslist() As IPAddress
        Dim result As IPHostEntry

        Dim proxy As WebProxy
        Dim response As Stream
        Dim readStream As StreamReader

        Dim responseText As String

        Dim request As WebRequest

        Try
            If SendInfintern Then

                ' The address sent is the first entry in this host's own DNS lookup.
                result = GetHostEntry(GetHostName)
                addresslist = result.AddressList

                If addresslist(0).ToString <> "" Then
                    request = WebRequest.Create("http://" + webServer + "?operation=loginServer&company_id=" + company_id + "&computer_name=" + GetHostName + "&computer_ip=" + addresslist(0).ToString)
                    proxy = New WebProxy("myproxy", 80)
                    proxy.BypassProxyOnLocal = True
                    request.Proxy = proxy
                    request.Proxy = System.Net.WebRequest.DefaultWebProxy
                    ' The password goes in the form-encoded body, not in the address.
                    request.Method = "POST"
                    request.ContentType = "application/x-www-form-urlencoded"
                    Using body As New StreamWriter(request.GetRequestStream)
                        ' Leaving the Using block closes the request stream, which must happen
                        ' before GetResponse so the body is sent.
                        body.Write("password=" + Uri.EscapeDataString(getDecrypted(networkPassword)))
                    End Using

                    response = request.GetResponse.GetResponseStream
                    readStream = New StreamReader(response)

                    responseText = ""
                    ' Lines reading "0" are skipped. If no line holds a nonzero id, the final
                    ' Nothing passes the <> "0" test and Convert.ToInt16 turns it into 0. serverId
                    ' then stays 0, the loop ends, and the next round logs in again. A line that
                    ' is not numeric throws and is reported by the Catch.
                    Do While Not (responseText Is Nothing)
                        responseText = (readStream.ReadLine())
                        If responseText <> "0" Then
                            serverId = Convert.ToInt16(responseText)
                            If serverId <> 0 Then
                                sbpStatus.Text = LocRM.GetString("strWebServerCon")
                                Exit Do
                            End If
                        End If
                    Loop
                    readStream.Close()
                Else
                    MsgBox(LocRM.GetString("errWebIpError"))
                    sbpStatus.Text = LocRM.GetString("errWebServerConErr")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' The null-conditional call skips Close when the failure happened before the reader
            ' was created.
            readStream?.Close()
            WriteMessage(" Invalid parameter set in connectToWebServer: " & ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sends a logout for serverId, and only while logged in with SendInfintern set. A "1" line
    ''' clears serverId and updates the status bar. Any other answer leaves serverId as it was.
    ''' There is no Try here, so network errors reach the caller.
    ''' </summary>
    Private Sub disconnectFromWebServer()
        Dim proxy As WebProxy
        Dim response As Stream
        Dim readStream As StreamReader
        Dim responseText As String

        Dim request As WebRequest

        If serverId <> 0 And SendInfintern Then
            request = WebRequest.Create("http://" + webServer + "?operation=logoutServer&id=" & serverId)
            proxy = New WebProxy("myproxy", 80)
            proxy.BypassProxyOnLocal = True
            request.Proxy = proxy
            request.Proxy = System.Net.WebRequest.DefaultWebProxy

            response = request.GetResponse.GetResponseStream
            readStream = New StreamReader(response)

            responseText = ""
            Do While Not (responseText Is Nothing)
                responseText = (readStream.ReadLine())
                If responseText = "1" Then
                    serverId = 0
                    sbpStatus.Text = LocRM.GetString("strDisconnectedServer")
                    Exit Do
                End If
            Loop
            readStream.Close()

        End If
    End Sub
    ''' <summary>
    ''' Reads a single line shaped as password|id. For example, "abc|17" returns "abc" and sets
    ''' remoteServerId to "17", while "abc" with no bar sets remoteServerId to "0". The company_id
    ''' parameter hides the field of the same name. When the first address is empty, a message is
    ''' shown and Nothing is returned.
    ''' </summary>
    Private Function askForPassword(ByVal company_id As String, ByVal computer_name As String) As String
        Dim addresslist() As IPAddress
        Dim result As IPHostEntry

        Dim proxy As WebProxy
        Dim response As Stream
        Dim readStream As StreamReader

        Dim responseText As String
        Dim responseArray() As String

        Dim request As WebRequest
        Dim password As String = Nothing

        result = GetHostEntry(GetHostName)
        addresslist = result.AddressList

        If addresslist(0).ToString <> "" Then
            request = WebRequest.Create("http://" + webServer + "?operation=askForPassword" + "&company_id=" + company_id + "&computer_name=" + computer_name)
            proxy = New WebProxy("myproxy", 80)
            proxy.BypassProxyOnLocal = True
            request.Proxy = proxy
            request.Proxy = System.Net.WebRequest.DefaultWebProxy

            response = request.GetResponse.GetResponseStream
            readStream = New StreamReader(response)

            responseText = ""
            responseText = (readStream.ReadLine())
            readStream.Close()
            responseArray = Split(responseText, "|")
            password = responseArray(0)
            remoteServerId = If(UBound(responseArray) >= 1, responseArray(1), "0")
        Else
            MsgBox(LocRM.GetString("errWebIpError"))
            sbpStatus.Text = LocRM.GetString("errWebServerConErr")
            Exit Function
        End If

        Return (password)
    End Function
    ''' <summary>
    ''' Sends data in the query string with its last character removed; for example, "12,34," goes
    ''' as "12,34". An empty data string makes Substring throw. clear_table is sent as "True" or
    ''' "False". The response is closed without being read.
    ''' </summary>
    Private Sub writeServerData(ByVal server_id As Integer, ByVal data As String, Optional ByVal clear_table As Boolean = False)
        Dim proxy As WebProxy
        Dim response As Stream
        Dim request As WebRequest
        Dim result As IPHostEntry
        Dim addresslist() As IPAddress

        result = GetHostEntry(GetHostName)
        addresslist = result.AddressList

        If addresslist(0).ToString <> "" Then
            request = WebRequest.Create("http://" + webServer + "?operation=writeData&server_id=" & server_id & "&data=" & data.Substring(0, data.Length - 1) & "&clear_table=" & clear_table & "&type=1")
            proxy = New WebProxy("myproxy", 80)
            proxy.BypassProxyOnLocal = True
            request.Proxy = proxy
            request.Proxy = System.Net.WebRequest.DefaultWebProxy

            response = request.GetResponse.GetResponseStream
            response.Close()
        Else
            MsgBox(LocRM.GetString("errWebIpError"))
            sbpStatus.Text = LocRM.GetString("errWebServerConErr")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Joins every response line except "0" lines into one string. The final Nothing adds nothing
    ''' to it. An empty first address returns "".
    ''' </summary>
    Private Function askForData(ByVal server_id As Integer) As String
        Dim addresslist() As IPAddress
        Dim result As IPHostEntry

        Dim proxy As WebProxy
        Dim response As Stream
        Dim readStream As StreamReader

        Dim responseText As String

        Dim request As WebRequest

        Dim data As String = ""

        result = GetHostEntry(GetHostName)
        addresslist = result.AddressList

        If addresslist(0).ToString <> "" Then
            request = WebRequest.Create("http://" + webServer + "?operation=askForData&server_id=" & server_id & "&type=1")
            proxy = New WebProxy("myproxy", 80)
            proxy.BypassProxyOnLocal = True
            request.Proxy = proxy
            request.Proxy = System.Net.WebRequest.DefaultWebProxy

            response = request.GetResponse.GetResponseStream
            readStream = New StreamReader(response)

            responseText = ""
            Do While Not (responseText Is Nothing)
                responseText = (readStream.ReadLine())
                If responseText <> "0" Then
                    data += responseText
                End If
            Loop
            readStream.Close()
        Else
            MsgBox(LocRM.GetString("errWebIpError"))
            sbpStatus.Text = LocRM.GetString("errWebServerConErr")
        End If
        Return data
    End Function

    ''' <summary>
    ''' The idle timer: the web server exchange, and the modem line while no call is made or taken: the daily round
    ''' starts once at the saved time when chkMainPeryodik is ticked; a RING hands the call to tmrReceiveAlarmModem.
    ''' </summary>
    Private Sub tmrInternetModem_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrInternetModem.Tick
        ' The web exchange runs on every tick, before any of the modem checks below can exit.
        webServerExchange()
        ' Modem work is skipped when modem mode is off, the port is closed, or a call is already
        ' being made or answered.
        If Not btnModem.Checked Or Not SerialPortOne.IsOpen Or modemAcildi Or tmrReceiveSendModem.Enabled Or tmrCallModems.Enabled Or tmrReceiveAlarmModem.Enabled Then Exit Sub
        ' callModemsRutini latches the daily round so it starts once within the matching minute,
        ' even though the timer ticks many times in it. Any other minute clears the latch. The
        ' saved hour and minute must be two digits each to match "HH:mm"; for example, "8" never
        ' equals "08".
        If Format(Now, "HH:mm") <> modemRutinAraSaat & ":" & modemRutinAraDakika Then
            callModemsRutini = 0
        ElseIf chkMainPeryodik.Checked And callModemsRutini = 0 Then
            callModemsRutini = 1
            btnDailyCall_Click(sender, e)
            Exit Sub
        End If
        ' ReadExisting takes every waiting byte, so anything else that is pending is discarded
        ' along with the RING check. AndAlso keeps the port from being read when nothing is
        ' waiting.
        If SerialPortOne.BytesToRead > 0 AndAlso SerialPortOne.ReadExisting.Contains("RING") Then
            ringDetected = True
            ' Stopping this timer keeps it from reading the port while tmrReceiveAlarmModem
            ' handles the call.
            tmrInternetModem.Stop()
            tmrReceiveAlarmModem.Start()
        End If
    End Sub

    ''' <summary>
    ''' The web server's share of the idle timer: every 10 ticks, with SendInfintern set, logs in when
    ''' not logged in, else sends the device's bytes gathered since the last batch.
    ''' </summary>
    Private Sub webServerExchange()
        ' Counts ticks so the web server is contacted on every tenth one. While SendInfintern is
        ' off, the counter keeps rising and is not reset.
        internetRutini = internetRutini + 1
        If internetRutini < 10 Or Not SendInfintern Then Exit Sub
        internetRutini = 0
        ' Logging in comes first, and data is sent only once serverId is nonzero. The batch is
        ' cleared only after writeServerData returns, so a call that throws keeps the batch for
        ' the next round.
        If serverId = 0 Then
            connectToWebServer()
        ElseIf data_to_transfer <> "" Then
            writeServerData(serverId, data_to_transfer)
            data_to_transfer = ""
        End If
    End Sub

    ''' <summary>
    ''' Reads parameters in two passes: parts 16 to 23 with downloadSta 3, then &amp;HFF00 to
    ''' &amp;HFF04 with downloadSta 2. sendMessage51 sends the first request and tmrDownloadSW
    ''' carries the pass on. Each pass waits here until message_sent turns False or both connection
    ''' flags are false.
    ''' </summary>
    Public Sub downloadParameters()
        Dim waitLoops As Integer
        Cursor.Current = Cursors.WaitCursor


        WriteMessage(LocRM.GetString("strAskData"), True)

        startTim = instantTmr()
        partNo = 16
        endPart = 23
        downloadSta = 3
        failCnt = 0
        totalFail = 0
        sendMessage51()
        message_sent = True

        If btnModem.Checked = True Then
            ' Polls every 500 ms over the modem and every 10 ms on a direct link.
            tmrDownloadSW.Interval = 500
            tmrDownloadSW.Enabled = True
        Else
            tmrDownloadSW.Interval = 10
            tmrDownloadSW.Enabled = True
        End If

        Application.DoEvents()
        ' Application.DoEvents keeps the timers and the UI running, which is what lets the pass
        ' finish while this loop waits.
        Do While message_sent = True And (isDeviceConnected Or connectedToRemoteComputer)
            Application.DoEvents()
            waitLoops += 1
        Loop

        WriteMessage(LocRM.GetString("strFinished"), True)

        WriteMessage(LocRM.GetString("strAskData"), True)

        startTim = instantTmr()
        partNo = &HFF00
        endPart = &HFF04
        downloadSta = 2
        failCnt = 0
        totalFail = 0
        sendMessage51()
        message_sent = True

        If btnModem.Checked = True Then
            tmrDownloadSW.Interval = 500
            tmrDownloadSW.Enabled = True
        Else
            tmrDownloadSW.Interval = 10
            tmrDownloadSW.Enabled = True
        End If

        Application.DoEvents()
        Do While message_sent = True And (isDeviceConnected Or connectedToRemoteComputer)
            Application.DoEvents()
            waitLoops += 1
        Loop

        WriteMessage(LocRM.GetString("strFinished"), True)
    End Sub

    ''' <summary>
    ''' Starts the write of parts 16 to 23 with downloadSta 4 and returns at once. tmrDownloadSW
    ''' carries the transfer on. parameterStep starts at 0 for this pass.
    ''' </summary>
    Private Sub saveToDevice()
        Try
            startTim = instantTmr()

            startPart = 16
            partNo = startPart
            endPart = 23
            downloadSta = 4 ' is the parameter saving process
            failCnt = 0
            totalFail = 0
            parameterStep = 0

            sendMessage51()
            message_sent = True
            tmrDownloadSW.Enabled = True


        Catch ex As Exception
            MsgBox("Sorun saveToDevice ta")
        End Try
    End Sub

    ''' <summary>
    ''' Builds toplamBuf from programBufFile at offset 0 and eepromBuf at offset 1024, writes it to
    ''' the chosen file, then reads it back after 1.5 seconds and compares it byte by byte. A
    ''' mismatch shows a message and reopens the save dialog. The function returns True only after a
    ''' check passes. An empty file name returns False. The fifth write within one call returns
    ''' False without the read-back check.
    ''' </summary>
    Private Function saveToFile() As Boolean
        Try
            sayac = 0
W:          While 1
                dlgSave.Filter = "PRM " & LocRM.GetString("strFiles") & "(*.prm)|*.prm"
                dlgSave.ShowDialog()
                saveFileName = dlgSave.FileName
                If saveFileName = "" Then
                    Exit Function
                End If
                Dim i As Short
                ' toplamBuf must have room for 1024 plus eepromBuf's length. programBufFile must
                ' stay below 1024 entries, or eepromBuf overwrites its tail.
                For i = 0 To UBound(programBufFile, 1)
                    toplamBuf(i) = programBufFile(i)
                Next i
                For i = 0 To UBound(eepromBuf, 1)
                    toplamBuf(i + 1024) = eepromBuf(i)
                Next i
                ' WriteAllBytes is called in append mode, so an existing file has to be deleted
                ' first or the new bytes would be added after the old ones.
                If File.Exists(saveFileName) Then File.Delete(saveFileName)
                My.Computer.FileSystem.WriteAllBytes(saveFileName, toplamBuf, True)

                sayac = sayac + 1
                If sayac = 5 Then
                    dlgSave.Dispose()
                    sayac = 0
                    Exit Function
                End If

                System.Threading.Thread.Sleep(1500)
                ' eepromCheck must be at least as long as toplamBuf. A shorter file throws in the
                ' compare loop and ends in the Catch.
                eepromCheck = My.Computer.FileSystem.ReadAllBytes(saveFileName)

                For i = 0 To UBound(toplamBuf, 1)
                    If toplamBuf(i) = eepromCheck(i) Then
                        saveToFileCheck(i) = True
                    Else
                        saveToFileCheck(i) = False
                    End If
                Next

                For i = 0 To UBound(toplamBuf, 1)
                    If Not saveToFileCheck(i) Then
                        MsgBox(LocRM.GetString("paramWriteFailFile"))
                        ' Jumps back to the loop label to ask for a file name again.
                        GoTo W
                    End If
                Next
                Exit While
            End While
            saveFileName = ""
            saveToFile = True
        Catch ex As Exception
            ' The error reaches txtStatus only while the gauge form is closed, and the function
            ' returns False.
            If Not GaugeAcik Then
                txtStatus.Text = "Invalid parameter set in saveToFile: " & ex.Message
            End If
        End Try
    End Function

#End Region

End Class
