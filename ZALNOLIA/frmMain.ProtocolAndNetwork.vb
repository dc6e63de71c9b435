Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.IO

Imports Irc.Networking
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	Const MAX_FAIL As Int32 = 15 'To avoid hang ups when flash communication problem exists
    ' The LAN clients (by RemoteHost) that sent the network password, "npw:" and it encrypted: only their commands
    ' and bytes are taken, and only they get the device's bytes, until they disconnect.
    Private lanClientsIn As New System.Collections.Concurrent.ConcurrentDictionary(Of String, Boolean)
	'Variables
	'================

	'commands from 700 to 50 programming
	'step 1 SW Download Write Into Memory
	'Step 2 Read eeprom into file
	'Step 3 Program write into memory part
	'--

	''boolean variable to determine if timer of keyboard opening will continue after powerup


    Public Sub timeOutCheck()
        '--if download process running but no activity then cancel download and disable download
        Dim diff As Int32
        Dim i As Int32
        Dim timeOut As Integer

        Try
            If btnLocal.Checked Then
                timeOut = 500
            End If
            If btnModem.Checked Then
                timeOut = 1000
            End If
            If connectedToRemoteComputer Then
                timeOut = 5000
            End If
            If firmWareDownloadEdiyor Then
                timeOut = 250
            End If

            If downloadSta = 0 Then
                Exit Sub
            End If
            diff = instantTmr() - refTim 'timeout check
            If diff > 86400000 Then
                diff = diff - 86400000
            End If
            If diff < 0 Then
                diff = diff + 86400000
            End If
            If diff < timeOut Then Exit Sub
            failCnt = failCnt + 1
            totalFail = totalFail + 1

            'Check the fail count (number of retry attempts) to avoid hang ups when flash communication problem exists
            If failCnt >= MAX_FAIL Then
                If downloadSta = 2 Then WriteMessage(vbCrLf & LocRM.GetString("errReadFail"), True)
                If downloadSta = 3 Then WriteMessage(vbCrLf & LocRM.GetString("errInfoReadFail"), True)
                downloadSta = 0
                ProgressBar1.Value = 0
                sbpStatus.Text = LocRM.GetString("errDLError")
                ProgressBar1.Value = 0
                firmWareDownloadEdiyor = False
                If (server.GetAllClients.Count > 0) Then
                    server.SendToAllClients("message_memory_write_error" & "|")
                End If
                'Realy should terminate the download process
                message_sent = False
            End If

            sendMessage51()
            For i = 1 To failCnt
                Log("*")
            Next i

            Exit Sub


        Catch ex As Exception
            MsgBox("Sorun timeOutCheck de")
        End Try
    End Sub

    Private Sub Transmit()
		Dim i As Int32
		For i = 0 To 65
            If connectedToRemoteComputer Then
                If SendInfintern Then
                    socket.SendText(CStr(obuf(i)) & "|")
                End If
            Else
                sendData(obuf(i))
            End If

        Next

    End Sub

	Private Sub Send(ByVal B As Byte)
		outbuf(outwpt) = B
		If outwpt = outrpt Then Exit Sub
		outwpt = outwpt + 1
		If outwpt < BUFSIZ Then Exit Sub
		outwpt = 0
	End Sub

    Public Function ibufLen() As Int32
        Dim ret As Int32

        ret = inwpt - inrpt - 1
        If ret < 0 Then ret = ret + BUFSIZ

        ibufLen = ret
        ret = 0
    End Function

    Public Function readIbuf() As Byte
        'Read the first byte in queue
        Dim ret As Int32
        ret = inrpt + 1
        If ret >= BUFSIZ Then ret = 0
        If ret <> inwpt Then 'wpt equals rpt when there are no more data available 
            If display Then
                Log("-")
                writeHex(inbuf(ret))
            End If
            inrpt = ret
        End If
        readIbuf = inbuf(ret)
        ret = 0
    End Function

    Private Sub tmrDownloadSW_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrDownloadSW.Elapsed
        Cursor.Current = Cursors.WaitCursor
        Dim inByte As Int32
        Dim newSum As Int32
        Try
            If message_sent Then
                If tmrCallModemShouldCont = True Then GoTo qhere
                timeOutCheck()
qhere:
                'timeout occurs when firmware update not finished
                Do While ibufLen() > 0
                    inByte = readIbuf() 'Take out a byte from input queue
                    Select Case state
                        Case 0
                            If inByte = SOM Then
                                cs = inByte
                                state = 1
                            End If
                        Case 1
                            If inByte <= 66 Then
                                state = 2
                                newSum = cs + inByte
                                If newSum > 255 Then
                                    cs = CLng("&H" & Hex(newSum).Substring(Hex(newSum).Length - 2, 2))
                                Else
                                    cs = newSum
                                End If
                                len = inByte
                            Else
                                state = 0
                                If display Then
                                    WriteMessage("length error_dw!")
                                End If
                            End If
                        Case 2
                            state = 3
                            newSum = cs + inByte
                            If newSum > 255 Then
                                cs = CLng("&H" & Hex(newSum).Substring(Hex(newSum).Length - 2, 2))
                            Else
                                cs = newSum
                            End If
                            dest = inByte
                        Case 3
                            state = 4
                            newSum = cs + inByte
                            If newSum > 255 Then
                                cs = CLng("&H" & Hex(newSum).Substring(Hex(newSum).Length - 2, 2))
                            Else
                                cs = newSum
                            End If
                            src = inByte
                        Case 4
                            state = 5
                            newSum = cs + inByte
                            If newSum > 255 Then
                                cs = CLng("&H" & Hex(newSum).Substring(Hex(newSum).Length - 2, 2))
                            Else
                                cs = newSum
                            End If
                            code = inByte
                            ptr = 0
                            If len = 0 Then state = 6
                        Case 5
                            mesbuf(ptr) = inByte
                            newSum = cs + inByte
                            If newSum > 255 Then
                                cs = CLng("&H" & Hex(newSum).Substring(Hex(newSum).Length - 2, 2))
                            Else
                                cs = newSum
                            End If
                            ptr = ptr + 1
                            If ptr >= len Then state = 6
                        Case 6
                            If cs = inByte Then 'check sum control
                                If display Then Log(" ", True)
                                messageService()
                            Else
                                If display Then Log("CS_ERROR")
                            End If
                            state = 0
                        Case Else
                            state = 0
                    End Select
                Loop
            Else
                tmrDownloadSW.Enabled = False
                tmrRecieveData.Enabled = Not firmWareDownloadEdiyor
            End If

            'End of the loop
            inByte = 0
            newSum = 0
            Debug.WriteLine("tmrDownloadSw is working")
        Catch ex As Exception
            MsgBox("Problem tmrDownloadSW de" & ex.StackTrace)
        End Try
    End Sub

	'New message service system starts from here!
	Private Sub messageService()
        If code = messageTypes.message_memory_write_ok Then messageService52()
        If code = messageTypes.message_memory_read_data Then messageService54()
        If code = messageTypes.message_genset_basic_parameters Then messageService31()
		If code = messageTypes.message_mains_basic_parameters Then messageService32()
		If code = messageTypes.message_genset_power_parameters Then messageService33()
		If code = messageTypes.message_mains_power_parameters Then messageService34()
	End Sub

    'Part A: sent from kessel @@
	Private Sub messageService52()
		If firmWareDownloadEdiyor Then
			If src <> 255 Then Exit Sub
		End If
		If dest <> 253 Then Exit Sub
		If len <> 2 Then Exit Sub
        'If connect from HT720 locally than actual part should be received 
		'but if connected over network then the request part should be compared with the recieved part
		If mesbuf(0) <> loByte(partNo) Then Exit Sub
		If mesbuf(1) <> hiByte(partNo) Then Exit Sub
		'MUST BE Part=1
		partNo = partNo + 1 '0x20+(number of part transfered)
		parameterStep = parameterStep + 1 'which step of downloadSoftware 1=comm prog,2=macro,3=level setting parameters
        '--If download finished then come back to the idle mode
        If partNo >= endPart Then
            downloadSta = 0
            message_sent = False
            WriteMessage(" " & LocRM.GetString("strDLOK"), True)
            tmrRS232.Interval = 500
            firmWareDownloadEdiyor = False
            Cursor.Current = Cursors.Default
        Else
            sendMessage51()
            failCnt = 1 'reset the timer in order to prevent repetitive message
        End If


    End Sub

    Private Function ConvertAsciiBytesToString(ByVal bt() As Byte) As String
        Return (New System.Text.ASCIIEncoding).GetString(bt)
    End Function

    Private Sub messageService54()
        Try
            If tmrReceiveAlarmModem.Enabled AndAlso Not tmrDownloadSW.Enabled AndAlso mesbuf(0) = 19 Then
                Dim i As Int32
                For i = 0 To 19
                    SITE_IDefinitions(i) = mesbuf(i + 2)
                Next
                SITE_ID = ConvertAsciiBytesToString(SITE_IDefinitions)
                SITE_ID = SITE_ID.Trim()
            End If
            If Not tmrDownloadSW.Enabled AndAlso mesbuf(0) = 17 Then
                MarkIndefDefinitions(0) = mesbuf(2)
                MarkIndefDefinitions(1) = mesbuf(4)
                MarkIndefDefinitions(2) = mesbuf(6)
                MarkIndefDefinitions(3) = mesbuf(8)
                MarkIndefDefinitions(4) = mesbuf(10)
                MarkIndefDefinitions(5) = mesbuf(12)
                MarkIndefDefinitions(6) = mesbuf(14)
                MarkIndefDefinitions(7) = mesbuf(16)
            End If
            If src > 31 Then Exit Sub
            If dest <> 253 Then Exit Sub
            If len <> 66 Then Exit Sub
            'If connect from HT720 locally than actual part should be received 
            'but if connected over network then the request part should be compared with the recieved part
            If mesbuf(0) <> loByte(partNo) Then Exit Sub
            If mesbuf(1) <> hiByte(partNo) Then Exit Sub
            handleMessage(messageTypes.message_memory_read_data)
            'MUST BE Part=1
            partNo = partNo + 1 '0x20+(number of part transfered)
            '--If download finished then come back to the idle mode
            If partNo >= endPart Then
                If downloadSta = 2 Then formatEEPROMMessage() '--Specially for EEPROM
                If downloadSta = 3 Then formatProgramMessage() '--Specially for Program
                downloadSta = 0
                message_sent = False
            Else
                sendMessage51()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub messageService31()
        If src > 31 Then Exit Sub
        If dest <> 253 Then Exit Sub
        If len <> 66 Then Exit Sub
        handleMessage(messageTypes.message_genset_basic_parameters)

    End Sub


	Private Sub messageService32()
        If src > 31 Then Exit Sub
        If dest <> 253 Then Exit Sub
        If len <> 66 Then Exit Sub
        handleMessage(messageTypes.message_mains_basic_parameters)

    End Sub

	Private Sub messageService33()
        If src > 31 Then Exit Sub
        If dest <> 253 Then Exit Sub
        If len <> 66 Then Exit Sub
        handleMessage(messageTypes.message_genset_power_parameters)

    End Sub

	Private Sub messageService34()
        If src > 31 Then Exit Sub
        If dest <> 253 Then Exit Sub
        If len <> 66 Then Exit Sub
        handleMessage(messageTypes.message_mains_power_parameters)

    End Sub

	Private Sub downloadSoftware()
		startPart = &H20
		startTim = instantTmr()
		partNo = startPart
        downloadSta = 1 '1 for software upload, 2 for E2PROM upload
		failCnt = 0
        totalFail = 0
		getBINToMEM()
		sendMessage51()
		If Not downloadingSoftware Then
			Thread.Sleep(170)
		End If
		downloadingSoftware = True
		tmrRS232.Interval = 50
		message_sent = True
        tmrDownloadSW.Enabled = True
    End Sub

	'Send messages to modem device
	'it has no harware receive handshake
	Public Sub sendMessage51()
		Dim i As Int16
		Dim tim As Int32
		Select Case downloadSta
            Case 1 'Part A:
            If File.Exists(DATA_NAME) = True Then
                obuf(0) = loByte(partNo)
                obuf(1) = hiByte(partNo)
                For i = 2 To 65
                    obuf(i) = firmwareImage((partNo * 64) + (i - 2)) ''database dan veri okunuyor
                Next i
                SendMessage(messageTypes.message_memory_write, "")
                i = FormatNumber((partNo + 1 - startPart) / (endPart - startPart) * 1000, 0)

                refTim = instantTmr()
                tim = instantTmr() - startTim
                If tim > 86400000 Then
                    tim = tim - 86400000
                End If
                If tim < 0 Then
                    tim = tim + 86400000
                End If

                ProgressBar1.Value = i \ 10
                sbpStatus.Text = LocRM.GetString("strLoaded") & " : " & CStr(ProgressBar1.Value) & " %"
                If ProgressBar1.Value = 100 Then
                    sbpStatus.Text = LocRM.GetString("strDLOK")
                    downloadingSoftware = False
                    ProgressBar1.Value = 0
                    If (server.GetAllClients.Count > 0) Then
                        server.SendToAllClients("message_memory_write_finished" & "|")
                    End If
                End If

                WriteMessage("PART:" & partNo & " LOADED: " & "    " & i \ 10 & "%" & "   TIME:" & CInt(tim / 1000) & " s" & "   MESFAIL:" & totalFail)
            End If

            Case 2, 3 '1. Part Send Message to Read eeprom init or mems.prg initial
                obuf(0) = loBytePartNo(partNo)
                obuf(1) = hiBytePartNo(partNo)
                refTim = instantTmr()
                SendMessage(messageTypes.message_memory_read, "")

            Case 4 '3.Part Program Write into MEMS.PRG

                obuf(0) = loByte(partNo)
                obuf(1) = hiByte(partNo)
                For i = 2 To 65
                    obuf(i) = programBuf(i - 2 + (parameterStep * 64))
                Next i

                SendMessage(messageTypes.message_memory_write, "")

                i = FormatNumber((partNo + 1 - startPart) / (endPart - startPart) * 1000, 0)

                refTim = instantTmr()
                tim = instantTmr() - startTim
                If tim > 86400000 Then
                    tim = tim - 86400000
                End If
                If tim < 0 Then
                    tim = tim + 86400000
                End If

                ProgressBar1.Value = i \ 10
                sbpStatus.Text = LocRM.GetString("strLoaded") & " : " & CStr(ProgressBar1.Value) & " %"

                If ProgressBar1.Value = 100 Then
                    If btnModem.Checked Then
                        modemAcildi = True
                    End If
                    sbpStatus.Text = LocRM.GetString("strDLOK")
                    ProgressBar1.Value = 0
                    If (server.GetAllClients.Count > 0) Then
                        server.SendToAllClients("message_memory_write_finished" & "|")
                    End If
                End If

                WriteMessage("PART:" & partNo & " LOADED: " & "    " & i \ 10 & "%" & "   TIME:" & CInt(tim / 1000) & " s" & "   MESFAIL:" & totalFail)
        End Select
    End Sub

    Private Sub openRemotePort()

        btnConnect.Enabled = False
        btnDisconnect.Enabled = True

        isDeviceConnected = True
        sbpComNo.Text = LocRM.GetString("strConnected") & " " & LocRM.GetString("strRemote")
        sbpStatus.Text = LocRM.GetString("strPortOpened")
        tmrRecieveData.Enabled = True
    End Sub

    Private Sub socket_DataArrival(ByVal sender As Object, ByVal e As System.EventArgs) Handles socket.DataArrival
        Dim incommingBuff As String
        Dim incommingBuffStr() As String
        Try
            Dim i As Int32
            incommingBuff = socket.GetArrivedText(True, ClientSocket.TextEncodingTypes.String).Trim
            incommingBuffStr = Split(incommingBuff, "|")

            For i = LBound(incommingBuffStr) To UBound(incommingBuffStr) - 1

                If InStr(1, incommingBuffStr(i), ":", CompareMethod.Text) > 0 Then
                    remoteNetworkPassword = incommingBuffStr(i).Substring(4)
                ElseIf incommingBuffStr(i) = "server_disconnect" Then
                    WriteMessage(LocRM.GetString("sysMesConClose"), True)
                    sbpComNo.Text = LocRM.GetString("strDisconnected")
                    clientIP = ""
                Else

                    inbuf(inwpt) = incommingBuffStr(i)
                    If inwpt <> inrpt Then
                        inwpt = inwpt + 1
                        If inwpt >= BUFSIZ Then inwpt = 0
                    End If

                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub server_ClientConnectionClosed(ByVal sender As Object, ByVal e As Irc.Networking.ServerSocket.ServerSocketEventArgs) Handles server.ClientConnectionClosed
        lanClientsIn.TryRemove(e.RemoteHost, Nothing)
        WriteMessage(e.RemoteHost & " " & LocRM.GetString("strDisconnected") & ":" & FormatDateTime(Now, DateFormat.GeneralDate), True)
    End Sub

    Private Sub server_ClientConnectSuccess(ByVal sender As Object, ByVal e As Irc.Networking.ServerSocket.ServerSocketEventArgs) Handles server.ClientConnectSuccess
        WriteMessage(e.RemoteHost & " " & LocRM.GetString("strConnected") & ":" & FormatDateTime(Now, DateFormat.GeneralDate), True)
    End Sub

    Private Sub server_ConnectionRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles server.ConnectionRequest
        server.Accept()
    End Sub

    Private Sub commandButtonsState(ByVal state As Boolean)
    End Sub

    ''' <summary>
    ''' Handle the messages sent from the computer to the HT720!
    ''' It then sent the required message to the HT720 or execute the defined steps.
    ''' </summary>	
    Private Sub server_DataArrivalFromClient(ByVal sender As Object, ByVal e As Irc.Networking.ServerSocket.ServerSocketEventArgs) _
        Handles server.DataArrivalFromClient
        Try
            Dim i As Int32
            Dim command As String
            Dim incommingBuffStr() As String
            ' The login token, worked out once for the whole message rather than for each of its pieces.
            Dim login As String = "npw:" & getEncrypted(networkPassword)
            command = e.ClientSocket.GetArrivedText

            incommingBuffStr = Split(command, "|")

            For i = LBound(incommingBuffStr) To UBound(incommingBuffStr) - 1
                If Not lanClientsIn.ContainsKey(e.RemoteHost) AndAlso incommingBuffStr(i) <> login Then Continue For

                Select Case incommingBuffStr(i)

                    Case login 'The client proves the network password
                        lanClientsIn(e.RemoteHost) = True

                    Case "message_reset" 'Reset the HT720
                        WriteMessage(LocRM.GetString("sysMesReset") & e.RemoteHost, True)
                        clientIP = ""

                    Case "message_unconditional_start_to_flash_download"
                        WriteMessage(LocRM.GetString("sysMesDLMode") & e.RemoteHost, True)
                        clientIP = ""
                    Case "message_memory_write"
                        WriteMessage(LocRM.GetString("sysMesDLSW") & e.RemoteHost, True)
                        clientIP = e.RemoteHost

                    Case "message_memory_write_finished"
                        WriteMessage(LocRM.GetString("sysMesDLFinished") & e.RemoteHost, True)
                        clientIP = ""
                        commandButtonsState(True)

                    Case "message_background_start_command" 'Tell MEMS to execute the software
                        WriteMessage(LocRM.GetString("sysMesExecuteSW") & e.RemoteHost, True)
                        clientIP = ""

                    Case "message_memory_read" 'Read program from MEMS
                        WriteMessage(LocRM.GetString("sysMesMemRead") & e.RemoteHost, True)
                        clientIP = e.RemoteHost

                    Case "askForPassword"
                        Me.server.GetClient(e.RemoteHost).SendText(login & "|")

                    Case Else
                        If incommingBuffStr(i) = "obufEnd" Then
                            obufEnded = True
                            obufStarted = False
                            obufCounter = 0
                        Else
                            obufEnded = False
                        End If

                        If obufStarted = True Then
                            obuf(obufCounter) = incommingBuffStr(i)
                            obufCounter = obufCounter + 1
                        End If
                        If incommingBuffStr(i) = "obufStart" Then
                            obufStarted = True
                        Else
                            If (Not obufStarted And Not obufEnded) Then
                                sendData(CByte(incommingBuffStr(i)))
                            End If
                        End If

                End Select
            Next
        Catch
            obufCounter = 0
            obufStarted = False
            obufEnded = True
        End Try

    End Sub

    Private Sub tmrInternetDataArrival_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub handleInternetRecieved_data(ByVal recieved_data As String)
        Dim i As Int32
        Dim incommingBuffStr() As String

        incommingBuffStr = Split(recieved_data, "|")


        For i = LBound(incommingBuffStr) To UBound(incommingBuffStr) - 1

            inbuf(inwpt) = incommingBuffStr(i)

            If inwpt <> inrpt Then
                inwpt = inwpt + 1
                If inwpt >= BUFSIZ Then inwpt = 0

            End If

        Next
    End Sub

    ''' <summary>
    ''' Turns the frame in mesbuf into the program's buffers and live values. 0x36: mesbuf(0..1) the part, (2..65) its
    ''' 64 bytes. The live frames (LEN 66, sent so by stubs/DeviceStandIn) hold the module's live values in the order
    ''' of their declarations from mesbuf(0): signed words, low byte first, in whole units unless a scale is named;
    ''' D a double word (CDouble, low word first); B a byte.
    ''' 0x1F genset basic: generatorVoltagePhaseU, V, W, UV, VW, WU (V), generatorCurrentPhaseU, V, W (A),
    '''   generatorFrequency (x10 Hz), synchronoscopePhaseAngle (degrees), voltageHarmony (x10 %), engineRPM,
    '''   batteryVoltage (x10 V), waterTemperature (C), oilPressure (x10 bar), oilTemperature (C), fuelLevel (%);
    '''   B led1, led2, relOut1, relOut2, status (mode bits 10 Auto, 20 Off, 40 Test, 80 Load test, as the 0x2A command),
    '''   B alarm1-4, loaddump1-4, warning1-4 (bit 0 first: byte 1 the inputs, 2-4 the internal alarms 0-23),
    '''   B warningOnOf, visualWarnings, B deviceDate, deviceMonth, deviceYear (2000 +), deviceHour, deviceMinute, deviceSecond.
    ''' 0x20 mains basic: networkVoltagePhaseR, S, T, RS, ST, TR (V), networkCurrentPhaseR, S, T (A), networkFrequency (x10 Hz).
    ''' 0x21 genset power: generatorKWPhaseU, V, W (kW), generatorKVAPhaseU, V, W (kVA), generatorKVArPhaseU, V, W (kVAr),
    '''   generatorCosPhiPhaseU, V, W (x100), generatorKW, generatorKVA, generatorKVAr, generatorCosPhi (x100),
    '''   D totalKW, D totalKVA, D totalKVAr (kWh, kVAh, kVArh), KWRequest (kW), KVARRequest (kVAr), GOVControl,
    '''   AVRControl (%), totalEngineCranks, totalGensetRuns, totalGensetOnLoads, D totalEngineHours,
    '''   timeToServiceEngineHours (h), timeToServiceDays.
    ''' 0x22 mains power: as the first 32 bytes of 0x21, networkKWPhaseR to networkCosPhi.
    ''' </summary>
    Private Sub handleMessage(ByVal messageType As messageTypes)
        Dim i As Integer
        Select Case messageType
            Case messageTypes.message_memory_read_data
                i = CWord(mesbuf(0), mesbuf(1))
                If i >= &HFF00 Then
                    Array.Copy(mesbuf, 2, eepromBuf, (i - &HFF00) * 64, 64)
                Else
                    Array.Copy(mesbuf, 2, programBuf, (i - &H10) * 64, 64)
                End If
            Case messageTypes.message_genset_basic_parameters
                generatorVoltagePhaseU = mesWord(0)
                generatorVoltagePhaseV = mesWord(2)
                generatorVoltagePhaseW = mesWord(4)
                generatorVoltagePhaseUV = mesWord(6)
                generatorVoltagePhaseVW = mesWord(8)
                generatorVoltagePhaseWU = mesWord(10)
                generatorCurrentPhaseU = mesWord(12)
                generatorCurrentPhaseV = mesWord(14)
                generatorCurrentPhaseW = mesWord(16)
                generatorFrequency = mesWord(18, 10)
                synchronoscopePhaseAngle = mesWord(20)
                voltageHarmony = mesWord(22, 10)
                engineRPM = mesWord(24)
                batteryVoltage = mesWord(26, 10)
                waterTemperature = mesWord(28)
                oilPressure = mesWord(30, 10)
                oilTemperature = mesWord(32)
                fuelLevel = mesWord(34)
                led1 = mesbuf(36)
                led2 = mesbuf(37)
                relOut1 = mesbuf(38)
                relOut2 = mesbuf(39)
                modFunctions.status = mesbuf(40)
                alarm1 = mesbuf(41)
                alarm2 = mesbuf(42)
                alarm3 = mesbuf(43)
                alarm4 = mesbuf(44)
                loaddump1 = mesbuf(45)
                loaddump2 = mesbuf(46)
                loaddump3 = mesbuf(47)
                loaddump4 = mesbuf(48)
                warning1 = mesbuf(49)
                warning2 = mesbuf(50)
                warning3 = mesbuf(51)
                warning4 = mesbuf(52)
                warningOnOf = mesbuf(53)
                visualWarnings = mesbuf(54)
                deviceDate = mesbuf(55)
                deviceMonth = mesbuf(56)
                deviceYear = mesbuf(57)
                deviceHour = mesbuf(58)
                deviceMinute = mesbuf(59)
                deviceSecond = mesbuf(60)
                alarmString = ""
                For i = 0 To 11
                    FormatAlarm(mesbuf(41 + i), i Mod 4 + 1, Choose(i \ 4 + 1, "STOP", "LOADDUMP", "WARNING"))
                Next
            Case messageTypes.message_mains_basic_parameters
                networkVoltagePhaseR = mesWord(0)
                networkVoltagePhaseS = mesWord(2)
                networkVoltagePhaseT = mesWord(4)
                networkVoltagePhaseRS = mesWord(6)
                networkVoltagePhaseST = mesWord(8)
                networkVoltagePhaseTR = mesWord(10)
                networkCurrentPhaseR = mesWord(12)
                networkCurrentPhaseS = mesWord(14)
                networkCurrentPhaseT = mesWord(16)
                networkFrequency = mesWord(18, 10)
            Case messageTypes.message_genset_power_parameters
                generatorKWPhaseU = mesWord(0)
                generatorKWPhaseV = mesWord(2)
                generatorKWPhaseW = mesWord(4)
                generatorKVAPhaseU = mesWord(6)
                generatorKVAPhaseV = mesWord(8)
                generatorKVAPhaseW = mesWord(10)
                generatorKVArPhaseU = mesWord(12)
                generatorKVArPhaseV = mesWord(14)
                generatorKVArPhaseW = mesWord(16)
                generatorCosPhiPhaseU = mesWord(18, 100)
                generatorCosPhiPhaseV = mesWord(20, 100)
                generatorCosPhiPhaseW = mesWord(22, 100)
                generatorKW = mesWord(24)
                generatorKVA = mesWord(26)
                generatorKVAr = mesWord(28)
                generatorCosPhi = mesWord(30, 100)
                totalKW = mesDouble(32)
                totalKVA = mesDouble(36)
                totalKVAr = mesDouble(40)
                KWRequest = mesWord(44)
                KVARRequest = mesWord(46)
                GOVControl = mesWord(48)
                AVRControl = mesWord(50)
                totalEngineCranks = mesWord(52)
                totalGensetRuns = mesWord(54)
                totalGensetOnLoads = mesWord(56)
                totalEngineHours = mesDouble(58)
                timeToServiceEngineHours = mesWord(62)
                timeToServiceDays = mesWord(64)
            Case messageTypes.message_mains_power_parameters
                networkKWPhaseR = mesWord(0)
                networkKWPhaseS = mesWord(2)
                networkKWPhaseT = mesWord(4)
                networkKVAPhaseR = mesWord(6)
                networkKVAPhaseS = mesWord(8)
                networkKVAPhaseT = mesWord(10)
                networkKVArPhaseR = mesWord(12)
                networkKVArPhaseS = mesWord(14)
                networkKVArPhaseT = mesWord(16)
                networkCosPhiPhaseR = mesWord(18, 100)
                networkCosPhiPhaseS = mesWord(20, 100)
                networkCosPhiPhaseT = mesWord(22, 100)
                networkKW = mesWord(24)
                networkKVA = mesWord(26)
                networkKVAr = mesWord(28)
                networkCosPhi = mesWord(30, 100)
        End Select
    End Sub

    Private Function mesWord(ByVal i As Integer, Optional ByVal scale As Double = 1) As Double
        Return CWord(mesbuf(i), mesbuf(i + 1), True) / scale
    End Function

    Private Function mesDouble(ByVal i As Integer) As Double
        Return CDouble(CWord(mesbuf(i), mesbuf(i + 1)), CWord(mesbuf(i + 2), mesbuf(i + 3)))
    End Function

End Class
