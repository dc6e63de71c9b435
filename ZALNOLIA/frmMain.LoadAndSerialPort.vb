Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MaximizeBox = False
        Me.Text = Me.Text & " v.2.021"
        init()

        Me.Focus()

    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While the port is open the close is cancelled, so the operator has to disconnect first.
        If SerialPortOne.IsOpen Then
            MsgBox(LocRM.GetString("strMustDisconnect"))
            e.Cancel = True
        Else
            newForm.Dispose()
            ' The loop ends only when serverId is 0 or internetComputerName is non-empty. Neither
            ' is changed inside the loop itself.
            Do Until serverId = 0 Or internetComputerName <> ""
                disconnectFromWebServer()
            Loop

            If SerialPortOne.IsOpen Then SerialPortOne.Close()
            socket.Close()
            server.Close()
        End If
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
            Me.NotifyIcon1.ContextMenu = notifyMenu1
            NotifyIconMessage(Me.Text, notifyMessage.info)
        Else
            Me.ShowInTaskbar = True
            Me.NotifyIcon1.ContextMenu = Nothing
        End If
        ' The progress bar is placed into status bar panel 2 again on every resize.
        Call AddControlToStatusBar(sbr, 2, ProgressBar1)
    End Sub

    Private Sub openPort()
        'serial port is 8 bit, no parity, 1 stop bit
        'baud rate is 9600
        'Only called when serial port is not open & active.
        '---------------------------------------------------
        Try


            If btnModem.Checked = True Then
                btnConnect.Enabled = False

                SerialPortOne.PortName = tempItemDataPort.Name
                SerialPortOne.BaudRate = 9600

                SerialPortOne.DtrEnable = True
                SerialPortOne.RtsEnable = True

                ' Encoding applies only to string writes such as the AT commands. Frames go out
                ' through sendData as raw bytes and are not affected.
                SerialPortOne.Encoding = System.Text.Encoding.Default
                SerialPortOne.Parity = IO.Ports.Parity.None

                'declare that each character uses 8 bits
                SerialPortOne.DataBits = 8

                'declare that there is 1 stop bit at the end of each character
                SerialPortOne.StopBits = IO.Ports.StopBits.One

                'declare that there is no flow control between the devices
                SerialPortOne.Handshake = IO.Ports.Handshake.None

                'open the serial port 
                SerialPortOne.Open()

                Threading.Thread.Sleep(1500)
                Diagnostics.Debug.Write("SYSTEM: Modem Connection opened")

                If GaugeAcik = False Then
                    sbpStatus.Text = LocRM.GetString("strPortOpened")
                End If
                Threading.Thread.Sleep(1200)
                Diagnostics.Debug.WriteLine("openport btnModem.checked")
                SerialPortOne.DiscardOutBuffer()


                ' ATE0 turns off command echo on a Hayes-style modem, so later replies hold only
                ' result text. It is sent twice, 1.2 s apart, after waits of 1.5 s and 1.2 s.
                SerialPortOne.Write("ATE0" + vbCr)
                Threading.Thread.Sleep(1200)
                SerialPortOne.Write("ATE0" + vbCr)
            Else
                SerialPortOne.PortName = tempItemDataPort.Name
                SerialPortOne.BaudRate = 9600

                SerialPortOne.DtrEnable = False
                SerialPortOne.RtsEnable = True

                SerialPortOne.Encoding = New System.Text.ASCIIEncoding
                SerialPortOne.Parity = IO.Ports.Parity.None

                'declare that each character uses 8 bits
                SerialPortOne.DataBits = 8

                'declare that there is 1 stop bit at the end of each character
                SerialPortOne.StopBits = IO.Ports.StopBits.One

                'declare that there is no flow control between the devices
                SerialPortOne.Handshake = IO.Ports.Handshake.None


                'open the serial port 
                SerialPortOne.Open()
                ' comAcildi gates the read step of each poll tick, and it is set only after Open
                ' succeeds.
                comAcildi = True
                'delay to give computer enough time to open port
                Threading.Thread.Sleep(1500)

                btnStartSoftware.Enabled = True
                commandButtonsState(True)
                ' Polling starts only after the port is open and the settle delay has passed.
                tmrRS232.Enabled = True
                isDeviceConnected = True

                If GaugeAcik = False Then
                    sbpComNo.Text = LocRM.GetString("strConnected") + " : " + tempItemDataPort.Name
                    sbpStatus.Text = LocRM.GetString("strPortOpened")
                End If


                ' The 11 s link check starts afresh, not from the data of an earlier connection.
                timeOutControl = 0
                tmrRecieveData.Enabled = True

            End If
        Catch ex As Exception
            ' A busy or absent port: the user is told, and Connect can be pressed again.
            MsgBox(LocRM.GetString("errNotConnected") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            btnConnect.Enabled = True
        End Try
    End Sub

    Private Sub openGSMPort()
        'serial port is 8 bit, no parity, 1 stop bit
        'baud rate is 9600
        'Only called when serial port is not open & active.
        '---------------------------------------------------
        Try

            SerialPortTwo.PortName = tempGSMDataPort.Name
            SerialPortTwo.BaudRate = 9600

            SerialPortTwo.DtrEnable = True
            SerialPortTwo.RtsEnable = True

            SerialPortTwo.Encoding = System.Text.Encoding.Default
            SerialPortTwo.Parity = IO.Ports.Parity.None

            'declare that each character uses 8 bits
            SerialPortTwo.DataBits = 8

            'declare that there is 1 stop bit at the end of each character
            SerialPortTwo.StopBits = IO.Ports.StopBits.One

            'declare that there is no flow control between the devices
            SerialPortTwo.Handshake = IO.Ports.Handshake.None


            'open the serial port 
            SerialPortTwo.Open()
            'delay to give computer enough time to open port
            Threading.Thread.Sleep(1500)
        Catch ex As Exception
        End Try
    End Sub




    Private Sub closePort()
        'turn off the polling timer
        tmrRS232.Enabled = False

        ' The poll timer was stopped just above, so no new tick starts writing frames to the port
        ' being closed.
        SerialPortOne.Close()

        'delay to give computer enough time to close port
        Threading.Thread.Sleep(1500)
        comAcildi = False

        If connectedToRemoteComputer = False Then
            disconnectFromWebServer()
        End If

        ' With serverId at 0, the receive loop stops collecting bytes for writeServerData.
        serverId = 0
        internetComputerIP = ""
        internetComputerName = ""
        lanComputerName = ""

        If socket.Connected = True Then
            socket.Close(True)
        End If

        connectedToRemoteComputer = False
        tmrLogXML.Enabled = False

        If GaugeAcik = False Then


            WriteMessage(LocRM.GetString("strDisconnected"), True)
            sbpComNo.Text = LocRM.GetString("strDisconnected")
            sbpStatus.Text = LocRM.GetString("strPortClosed")
        End If

        ' Readings are zeroed so no value from the closed session remains in these fields.
        isDeviceConnected = False
        alarmString = ""
        fuelLevel = 0.0

        oilTemperature = 0.0

        oilPressure = 0.0

        networkVoltagePhaseR = 0.0
        networkVoltagePhaseS = 0.0
        networkVoltagePhaseT = 0.0


        totalKW = 0.0

        GC.Collect()
    End Sub

    Private Sub tmrRS232_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrRS232.Elapsed
        Application.DoEvents()

        '''Always receiving data from the serial port.


        If tmrReceiveSendModem.Enabled = False And firmWareDownloadEdiyor = False AndAlso tmrDownloadSW.Enabled = False Then

            If tmrRecieveData.Enabled = False Then
                tmrRecieveData.Enabled = True
                tmrRecieveData.Start()
            End If

            Dim partNoSum As Integer
            Dim head, length, tgt, src, cmd As Byte
            Dim checksum As Integer
            head = SOM
            length = 2
            tgt = &HFF
            src = &HFD
            cmd = messageTypes.message_memory_read
            ' partNo is public but is set to 17 on every tick, so a value set elsewhere lasts only
            ' until the next poll.
            partNo = 17
            ' The checksum adds both part-number bytes from loBytePartNo and hiBytePartNo. The
            ' frame itself sends loByte(partNo) and then a literal zero.
            partNoSum = CLng(loBytePartNo(partNo)) + _
            CLng(hiBytePartNo(partNo))

            checksum = CLng(head) + _
            Convert.ToInt64(length) + _
            CLng(tgt) + _
            CLng(src) + _
            CLng(cmd) + _
            partNoSum

            Dim checksumByte As Byte
            If checksum > 255 Then
                ' Taking the last two hex digits keeps only the low byte, the same as checksum Mod
                ' 256. Example: a total of 733 (&H2DD) gives &HDD, which is 221.
                checksumByte = CLng("&H" & Hex(checksum).Substring(Hex(checksum).Length - 2, 2))
            Else
                checksumByte = CByte(checksum)
            End If

            sendData(head)
            sendData(length)
            sendData(tgt)
            sendData(src)
            sendData(cmd)
            sendData(loByte(partNo))
            sendData(0)
            sendData(checksumByte)

        End If

        Try
            If comAcildi = True Then
                If SerialPortOne.IsOpen = True Then

                    Dim size As Integer
                    Dim received_buffer() As Byte
                    ' Determine how many characters have been received
                    ' from the serial port
                    size = SerialPortOne.BytesToRead()

                    ' Create a new array to hold the waiting data
                    ' to read from the serial port.
                    ReDim received_buffer(size - 1)

                    ' Read the waiting data in the serial port
                    SerialPortOne.Read(received_buffer, 0, size)
                    ' This text is kept for the modem result check further down.
                    receivedTextString = ConvertByteArrayToStringUTF8(received_buffer)

                    For i As Integer = 0 To received_buffer.Length - 1
                        Application.DoEvents()
                        receivedByte = received_buffer(i)
                        inbuf(inwpt) = receivedByte
                        If networkEnable Then
                            If clientIP = "" Or clientIP = Nothing Then
                                ' Each byte is forwarded as its decimal value followed by "|", so
                                ' &HAA goes out as "170|". An empty clientIP sends to every
                                ' client that has sent the network password, otherwise only that
                                ' client gets it, while it is still connected.
                                For Each host As String In lanClientsIn.Keys
                                    server.GetClient(host)?.SendText(CStr(receivedByte) & "|")
                                Next
                            Else

                                server.GetClient(clientIP)?.SendText(CStr(receivedByte) & "|")
                            End If
                        End If

                        'quit if buffer full

                        If inwpt <> inrpt Then
                            ' The write pointer moves only while it differs from the read pointer.
                            ' Once it catches up it stays put, and each further byte is stored in
                            ' that same slot.
                            inwpt = inwpt + 1
                            If serverId <> 0 Then
                                data_to_transfer = data_to_transfer & CStr(receivedByte) & "|"
                                ' The flush test uses the buffer position, not a byte count, so
                                ' batches go out at positions 1000, 2000 and so on up to 8000.
                                ' After the wrap at 8191 the next flush is at 1000 again, so that
                                ' batch holds about 1191 bytes (8001 to 8190, then 0 to 1000).
                                If (inwpt Mod 1000) = 0 Then
                                    writeServerData(serverId, data_to_transfer, False)
                                    data_to_transfer = ""
                                End If
                            End If
                            If inwpt >= BUFSIZ Then inwpt = 0
                            'if bufpoiter is goint to reach end of buffer, we simulate the circular buffer
                        End If
                    Next

                End If
            End If


            '''''''''sadece Modem açıksa programlı bağlantı için kullanıldı.
            Dim length, head, tgt, src, cmd, checksumByte As Byte
            Dim checksum As Integer
            ' A second, six-byte frame with command &H29 and zero length goes out on every tick
            ' while the modem is connected and no firmware download is running.
            If modemAcildi = True And firmWareDownloadEdiyor = False Then
                cmd = &H29
                length = 0
                tgt = &HFF
                src = &HFD
                head = SOM
                checksum = CLng(head) + _
            CLng(length) + _
            CLng(tgt) + _
            CLng(src) + _
            CLng(cmd)
                If checksum > 255 Then
                    ' This frame's fields sum to 719 (&H2CF). Substring(1, 2) takes "CF" (207),
                    ' which is the low byte only while the total has three hex digits, from 256 to
                    ' 4095.
                    checksumByte = CLng("&H" & Hex(checksum).Substring(1, 2))
                Else
                    checksumByte = Long.Parse(checksum, System.Globalization.NumberStyles.HexNumber)
                End If
                sendData(head)
                sendData(length)
                sendData(tgt)
                sendData(src)
                sendData(cmd)
                sendData(checksumByte)
            End If

            If modemAcildi = True Then

                If SerialPortOne.CDHolding = False Then

                    ' This check runs only when carrier detect is down and the alarm timer is off.
                    ' It looks at the text of the latest read alone, and "NO" matches any reply
                    ' containing those letters.
                    If (receivedTextString.Contains("ERROR") Or receivedTextString.Contains("NO") Or receivedTextString.Contains("BUSY") Or receivedTextString.Contains("CARRI") Or receivedTextString.Contains("DIAL")) AndAlso tmrReceiveAlarmModem.Enabled = False Then
                        modemNoCarrier = True

                        ' When tmrCallModemShouldCont is set, the no-carrier flag is still raised
                        ' but closeNokta is skipped.
                        If tmrCallModemShouldCont = False Then
                            'This is important.
                            ' After a no carrier error, it means the software is not working properly.
                            ' Closing it ll solve the problem.
                            closeNokta()
                        End If


                    End If
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub openLogFile()
        'This has been removed.
    End Sub

    Private Sub closeLogFile()
        'This has been removed.

    End Sub

    Private Sub Log(ByVal data As String)
        ''Removed in Version 1.51
    End Sub

    Private Sub Log(ByVal data As String, ByVal lineFeed As Boolean)
        ''Removed in Version 1.51

    End Sub

    Private Sub init()

        ' Any exception in these steps lands in the empty Catch and skips every step after it,
        ' including the LocRM creation and the tmrInternetModem start.
        Try

            ' ReDim on the empty arrays gives BUFSIZ + 1 = 8192 elements, indexes 0 to 8191.
            ReDim Preserve inbuf(BUFSIZ)
            ReDim Preserve outbuf(BUFSIZ)

            gaugeNames = New Scripting.Dictionary
            gaugeVariables = New Scripting.Dictionary
            gaugeControls = New Scripting.Dictionary
            gaugeValues = New Scripting.Dictionary
            gaugeUnits = New Scripting.Dictionary
            limitsByName = New Scripting.Dictionary

            inrpt = 0
            'declare pointer
            outrpt = 0
            'point to start of outbuf

            'PO comes first
            inwpt = 1

            outwpt = 1


            state = 0
            downloadSta = 0


            getProgramParameters()
            'get user set values for interface customization

            commandButtonsState(False)

            ' A Temp copy of the XML is moved in when no main copy exists. When both exist, the
            ' gauge parameters are updated only if the new database version is higher than
            ' swVersion, and the Temp copy is then deleted below.
            If File.Exists("Temp\J89Y01A.xml") And Not File.Exists("J89Y01A.xml") Then
                File.Copy("Temp\J89Y01A.xml", "J89Y01A.xml")
                File.Delete("Temp\J89Y01A.xml")
            ElseIf File.Exists("Temp\J89Y01A.xml") And File.Exists("J89Y01A.xml") Then
                If getNewDatabaseVersion() > swVersion Then
                    updateGaugeParameters("J89Y01A.xml")
                End If
            End If

            If File.Exists("Temp\J89Y01A.xml") And File.Exists("J89Y01A.xml") Then File.Delete("Temp\J89Y01A.xml")

            ' The report file is created once, with a header naming three pipe-separated columns.
            ' An existing file is left as it is.
            If File.Exists("reports/report.txt") = False Then
                Directory.CreateDirectory("reports")
                ' Create a new file     
                Dim reportStream As FileStream = File.Create("reports/report.txt")

                ' Add text to the file 
                Dim sw As New StreamWriter(reportStream)

                sw.WriteLine("data_name|data_value|data_date")
                sw.Close()
                '  Close the stream:
                reportStream.Close()
            End If

            message_sent = False

            display = True


            LocRM = New System.Resources.ResourceManager("ZALNOLIA.strResources", GetType(frmMain).Assembly)

            'This function loads all gauge names to a dictionary object in order to 
            'preserve from changes in database and xml files.
            getGaugeControls()


            ' Custom gauges are in ShowGauges.vb Instances are public in modFunctions.vb
            Dim objNewForm As New frmShowGauges

            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")


            Dim wasConnected As Boolean


            ' Missing registry values fall back to 0 (s_upd, the last update check: the date 0.0.0).
            wasConnected = CBool(regKey.GetValue("s_con", 0))
            lastUpDate = CStr(regKey.GetValue("s_upd", "0.0.0"))
            swVersion2 = CStr(regKey.GetValue("s_ver", 0))
            regKey.Close()

            ' Both versions have their dots replaced by commas before CDbl, which parses with the
            ' current culture. "2.021" becomes "2,021", which reads as 2.021 where a comma is the
            ' decimal separator.
            If CDbl(Replace(swVersion, ".", ",")) < CDbl(Replace(swVersion2, ".", ",")) Then
                updateSWVersion()
            End If

            If internetUpdate = True Then
                'checks the web repository server for software updates.
                'The updates directory is parsed and all .exe files are 
                'downloaded
                checkForUpdates()
            End If

            If networkEnable = True Then

                If SendInfintern = True Then
                    If server.Listening = True Then
                        server.Close()
                    End If
                    If socket.Connected = True Then socket.Close()

                    ' Any existing listener and client socket are closed first, so Listen starts
                    ' fresh.
                    server.Listen(60)
                End If

            End If

            tmrInternetModem.Enabled = True
            tmrInternetModem.Start()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub WriteMessage(ByVal message As String)

        Dim objScroll As New CLBHScroll

        objScroll.Init(txtStatus)

        objScroll.AddItem(message)

    End Sub

    Private Sub WriteMessage(ByVal message As String, ByVal linefeed As Boolean)

        Dim objScroll As New CLBHScroll

        objScroll.Init(txtStatus)

        objScroll.AddItem(message)

    End Sub


    ''' <summary>
    ''' Each call sends one byte and swallows any error. With display set, the byte is also shown
    ''' through writeHex.
    ''' </summary>
    Public Sub sendData(ByVal data As Byte)
        Try
            Dim msg() As Byte
            ReDim msg(0)
            msg(0) = data
            SerialPortOne.Write(msg, 0, msg.Length)
            If display = True Then

                Log("+")
                writeHex(data)
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Fills the gauge dictionaries from the gauge rows of J89Y01A.xml (type above 0), keyed by
    ''' gauge name: caption, live-value variable, gauge type, unit, and a value of 0 until the
    ''' first update.
    ''' </summary>
    Private Sub getGaugeControls()
        Dim xmlDataset As New DataSet()
        If File.Exists(ggsFile) Then
            xmlDataset.ReadXml(ggsFile)
            For Each yRow As DataRow In xmlDataset.Tables(0).Select("type > 0")
                gaugeNames(yRow("name")) = yRow("text" & reg_language)
                gaugeVariables(yRow("name")) = yRow("variable")
                gaugeControls(yRow("name")) = CInt(yRow("type"))
                gaugeUnits(yRow("name")) = yRow("unit")
                gaugeValues(yRow("name")) = 0
            Next
        End If
        xmlDataset.Dispose()
    End Sub

End Class
