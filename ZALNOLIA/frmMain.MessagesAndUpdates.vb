' Builds and sends command frames to a connected device, loads and saves program settings from an
' XML file, and checks a web server for a newer release. SendMessage lays out each frame as start
' byte, data size, destination, source, command, data bytes and a one-byte checksum. Locally it
' writes raw bytes through sendData; over a live remote connection it sends pipe-terminated
' decimal text over the socket instead. getProgramParameters fills shared fields such as
' SendInfintern, webServer, updateTime, swVersion and language, which SendMessage and
' checkForUpdates then read. The remaining routines are helpers for bit shifting, hex logging,
' status-bar layout, tray notifications, report trimming and firmware loading.
#Region " Imports "

Imports System.Net
Imports System.IO

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Variables "
#End Region

#Region " Message Types "

    ''' <summary>
    ''' Every frame is addressed from source &amp;HFD to destination &amp;HFF. The checksum adds the
    ''' header bytes and data bytes, then keeps only the low byte. A non-empty flashStringCommand
    ''' matters only for message_memory_write, where it turns the 66-byte write into a one-byte
    ''' flash control frame.
    ''' </summary>
    Public Sub SendMessage(ByVal messageType As messageTypes, Optional ByVal flashStringCommand As String = "")

        Dim cSize As Byte
        Dim checksumByte As Byte
        Dim commandByte As Byte
        Dim srcAddr As Byte
        Dim partNoSum As Integer
        Dim destAddr As Byte
        Dim ix As Integer
        Dim checkSum As Integer

        Select Case messageType

            Case messageTypes.message_memory_write

                ' The checksum loop below adds obuf(0) through obuf(65) for this size, so obuf
                ' must hold at least 66 bytes.
                cSize = &H42 '66 character
                destAddr = &HFF
                srcAddr = &HFD
                'command
                commandByte = messageTypes.message_memory_write

                checkSum = CLng(SOM) + cSize + CLng(destAddr) + CLng(srcAddr) + CLng(commandByte)

                ' A flash command replaces the header with a one-byte frame whose single data
                ' byte, obuf(0), selects the mode.
                If flashStringCommand <> "" Then
                    cSize = &H1 '1 character
                    destAddr = &HFF
                    srcAddr = &HFD
                    'command
                    commandByte = &H2A

                    ' A string that matches none of the four names leaves obuf(0) as it was, and
                    ' that byte is still sent.
                    If flashStringCommand = "flashAuto" Then
                        Me.obuf(0) = &H10
                    ElseIf flashStringCommand = "flashOff" Then
                        Me.obuf(0) = &H20
                    ElseIf flashStringCommand = "flashTest" Then
                        Me.obuf(0) = &H40
                    ElseIf flashStringCommand = "flashLoadTest" Then
                        Me.obuf(0) = &H80
                    End If

                    ' The download timer is switched off whenever a flash control frame is built.
                    tmrDownloadSW.Enabled = False
                End If


                ' The sum is recomputed here so it reflects the one-byte size and command &H2A
                ' when a flash command replaced them. The first computation is overwritten either
                ' way.
                checkSum = CLng(SOM) + cSize + CLng(destAddr) + CLng(srcAddr) + CLng(commandByte)

                ' The remote branch sends only when SendInfintern is set. Otherwise, with no live
                ' remote connection, the frame goes out byte by byte through sendData.
                If connectedToRemoteComputer And socket.Connected Then

                    If SendInfintern Then
                        ' Each field is sent as its decimal text followed by a pipe, so the
                        ' receiver splits on the pipe rather than reading raw bytes.
                        socket.SendText(SOM & "|")          'start transmission
                        socket.SendText(cSize & "|")         'data size
                        socket.SendText(destAddr & "|")
                        socket.SendText(srcAddr & "|")
                        socket.SendText(commandByte & "|")     'command
                        'write to send command
                        If flashStringCommand <> "" Then
                            sendData(Me.obuf(0))
                        Else
                            'default build paket
                            Transmit()
                        End If

                        ' Adds the first cSize bytes of obuf to the header sum: 66 bytes for a
                        ' memory write, only obuf(0) for a flash command.
                        For ix = 1 To cSize
                            checkSum = checkSum + Me.obuf(ix - 1)
                        Next ix

                        ' Keeps the low byte by taking the last two hex digits. For a sum of
                        ' &H1A7, Hex gives "1A7" and the frame gets &HA7, which is 167.
                        If checkSum > &HFF Then
                            checksumByte = CByte("&H" & (Hex(checkSum)).Substring((Hex(checkSum).Length - 2), 2))
                        Else
                            checksumByte = CByte(checkSum)
                        End If

                        socket.SendText(checksumByte & "|")
                    End If
                Else
                    ' The byte order here matches the text order of the remote branch, so both
                    ' transports carry the same frame.
                    sendData(SOM)                'start transmission
                    sendData(cSize)               'data size
                    sendData(destAddr)
                    sendData(srcAddr)
                    sendData(commandByte)           'command
                    'write to send command
                    If flashStringCommand <> "" Then
                        sendData(Me.obuf(0))
                    Else
                        'default build paket
                        Transmit()
                    End If

                    For ix = 1 To cSize
                        checkSum = checkSum + Me.obuf(ix - 1)
                    Next ix

                    If checkSum > &HFF Then
                        checksumByte = CByte("&H" & (Hex(checkSum)).Substring((Hex(checkSum).Length - 2), 2))
                    Else
                        checksumByte = CByte(checkSum)
                    End If

                    sendData(checksumByte)
                    ' The status text comes from the resource manager, so it follows the loaded
                    ' language.
                    sbpStatus.Text = LocRM.GetString("strDownSoft")
                End If

            Case messageTypes.message_reset
                cSize = &H0       'no data No null byte at all
                destAddr = &HFF
                srcAddr = &HFD

                'command
                commandByte = messageTypes.message_reset

                ' A frame without data has a checksum covering only the five header bytes.
                checkSum = CLng(SOM) + cSize + CLng(destAddr) + CLng(srcAddr) + CLng(commandByte)
                ' Takes the two hex digits after the first. A sum of &H2B4 gives "2B4" and the
                ' byte &HB4.
                checksumByte = CByte("&H" & (Hex(checkSum)).Substring(1, 2))


                If connectedToRemoteComputer And socket.Connected Then
                    If SendInfintern Then
                        ' The remote text form starts with the message name, a field the local
                        ' byte frame does not have.
                        socket.SendText("message_reset|")
                        socket.SendText(SOM & "|")          'start transmission
                        socket.SendText(cSize & "|")
                        socket.SendText(destAddr & "|")
                        socket.SendText(srcAddr & "|")
                        socket.SendText(commandByte & "|")     'command
                        socket.SendText(checksumByte & "|")
                    End If
                Else
                    sendData(SOM)                'start transmission
                    sendData(cSize)
                    sendData(destAddr)
                    sendData(srcAddr)
                    sendData(commandByte)                     'command
                    sendData(checksumByte)
                    ' Locally the frame is followed by a blank log line and a status-bar message.
                    Log(" ", True)
                    sbpStatus.Text = LocRM.GetString("strReset")
                End If


            Case messageTypes.message_unconditional_start_to_flash_download

                cSize = &H0       'no data No null byte at all
                destAddr = &HFF
                srcAddr = &HFD

                'command
                commandByte = messageTypes.message_unconditional_start_to_flash_download

                ' This uses the same header-only checksum as the reset frame, differing only in
                ' the command byte.
                checkSum = CLng(SOM) + cSize + CLng(destAddr) + CLng(srcAddr) + CLng(commandByte)
                checksumByte = CByte("&H" & (Hex(checkSum)).Substring(1, 2))

                If connectedToRemoteComputer And socket.Connected Then

                    If SendInfintern Then
                        socket.SendText("message_unconditional_start_to_flash_download|")
                        socket.SendText(SOM & "|")
                        socket.SendText(cSize & "|")
                        socket.SendText(destAddr & "|")
                        socket.SendText(srcAddr & "|")
                        socket.SendText(commandByte & "|")     'command
                        socket.SendText(checksumByte & "|")
                    End If
                Else
                    sendData(SOM)                'start transmission
                    sendData(cSize)
                    sendData(destAddr)
                    sendData(srcAddr)
                    sendData(commandByte)           'command
                    sendData(checksumByte)
                    Log(" ", True)
                    sbpStatus.Text = LocRM.GetString("strDLMode")
                End If

            Case messageTypes.message_background_start_command

                cSize = &H0       'no data No null byte at all
                destAddr = &HFF
                srcAddr = &HFD

                'command
                commandByte = messageTypes.message_background_start_command

                ' This uses the same header-only checksum as the reset frame, differing only in
                ' the command byte.
                checkSum = CLng(SOM) + cSize + CLng(destAddr) + CLng(srcAddr) + CLng(commandByte)
                checksumByte = CByte("&H" & (Hex(checkSum)).Substring(1, 2))


                If connectedToRemoteComputer And socket.Connected Then

                    If SendInfintern Then
                        socket.SendText("message_background_start_command|")
                        socket.SendText(SOM & "|")
                        socket.SendText(cSize & "|")
                        socket.SendText(destAddr & "|")
                        socket.SendText(srcAddr & "|")
                        socket.SendText(commandByte & "|")     'command
                        socket.SendText(checksumByte & "|")
                    End If
                Else
                    sendData(SOM)                'start transmission
                    sendData(cSize)
                    sendData(destAddr)
                    sendData(srcAddr)
                    sendData(commandByte)           'command
                    sendData(checksumByte)
                    Log(" ", True)
                    sbpStatus.Text = LocRM.GetString("strForceSW")
                End If

            Case messageTypes.message_memory_read
                ' The two data bytes carry partNo, low byte first.
                cSize = &H2       '2 character
                destAddr = &HFF
                srcAddr = &HFD

                'command
                commandByte = messageTypes.message_memory_read

                ' partNoSum adds both part-number bytes to the checksum, matching the two data
                ' bytes in the frame.
                partNoSum = CLng(loBytePartNo(partNo)) + CLng(hiBytePartNo(partNo))

                checkSum = CLng(SOM) + cSize + CLng(destAddr) + CLng(srcAddr) + CLng(commandByte) + partNoSum

                ' Unlike the zero-data frames, this takes the last two hex digits, so it reduces
                ' sums of any length to their low byte.
                If checkSum > &HFF Then
                    checksumByte = CByte("&H" & (Hex(checkSum)).Substring((Hex(checkSum).Length - 2), 2))
                Else
                    checksumByte = CByte(checkSum)
                End If


                If connectedToRemoteComputer And socket.Connected Then

                    If SendInfintern Then
                        socket.SendText("message_memory_read|")
                        socket.SendText(SOM & "|")          'start transmission
                        socket.SendText(cSize & "|")         'data size
                        socket.SendText(destAddr & "|")
                        socket.SendText(srcAddr & "|")
                        socket.SendText(commandByte & "|")     'command
                        ' The frame sends loByte and hiByte, while the checksum used loBytePartNo
                        ' and hiBytePartNo. Both pairs must give the same bytes for the checksum
                        ' to match the data sent.
                        socket.SendText(loByte(partNo) & "|")
                        socket.SendText(hiByte(partNo) & "|")
                        socket.SendText(checksumByte & "|")
                    End If
                Else
                    sendData(SOM)                'start transmission
                    sendData(cSize)               'data size
                    sendData(destAddr)
                    sendData(srcAddr)
                    sendData(commandByte)           'command
                    sendData(loByte(partNo))      'binary data
                    sendData(hiByte(partNo))      'binary data
                    sendData(checksumByte)        'check sum

                    Log(" ", True)
                    sbpStatus.Text = LocRM.GetString("strAskData")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns milliseconds since midnight, so the value restarts at 0 each day, and a difference
    ''' taken across midnight comes out negative. At 01:02:03.004 it gives 4 + 3000 + 120000 +
    ''' 3600000 = 3723004. The largest value, 86399999, fits in Integer.
    ''' </summary>
    Public Function instantTmr() As Long
        Dim milis, msIntoHour, msIntoMinute As Integer
        Dim tm As Date

        ' Every field comes from one read of Now, so a call that crosses a second, minute or hour
        ' boundary does not combine fields from two different instants.
        tm = Now
        milis = tm.Millisecond()

        msIntoMinute = milis + (tm.Second() * 1000)
        msIntoHour = msIntoMinute + (tm.Minute() * 1000 * 60)

        instantTmr = msIntoHour + (tm.Hour() * 1000 * 60 * 60)

    End Function
    ''' <summary>
    ''' Shifts lValue right by iBitCount bits by multiplying with a power of two; Xor_OpTest being
    ''' True makes the exponent negative. SHR(183, 4) computes 183 * 0.0625 = 11.4375, and Fix
    ''' truncates that to 11. Fix rounds toward zero, so SHR(-1, 1) gives 0. If the arithmetic
    ''' raises an error, the value is returned unshifted.
    ''' </summary>
    Public Function SHR(ByVal lValue As Long, ByVal iBitCount As Integer) As Long
        Dim iCnt As Integer

        iCnt = IIf(Xor_OpTest, -iBitCount, iBitCount)

        On Error GoTo errHndl
        SHR = Fix(lValue * (2 ^ iCnt))

        Exit Function
errHndl:
        SHR = lValue
    End Function
    ''' <summary>
    ''' Places childCtl over one panel of sbar, and panelIndex must be a valid panel index. With
    ''' panels 100 and 50 pixels wide before panel 2, StartingX is 150 and DividersWidth is 2. The
    ''' control then sits at x 152 and is 2 pixels narrower than its panel.
    ''' </summary>
    Public Sub AddControlToStatusBar(ByVal sbar As StatusBar, ByVal panelIndex As Integer, ByVal childCtl As Control)

        Dim StartingX As Integer
        Dim DividersWidth As Integer
        Dim I As Integer

        'First add the control to the StatusBar's control list.
        sbar.Controls.Add(childCtl)

        'Now get the X location to put it in. This is the width of
        'all the panels up to this panel, plus one pixel for each
        'panel divider.
        If (panelIndex > 0) Then
            For I = 0 To panelIndex - 1
                StartingX += sbar.Panels(I).Width
                DividersWidth += 1
            Next I
        End If

        'Now move the control to the proper spot, within the panel
        'just past the left border.
        childCtl.Location = New Point(StartingX + DividersWidth, 2)

        'Set the control's size so it fits within the panel.
        'Again, allow for the width of the dividers.
        childCtl.Size = New Size(sbar.Panels(panelIndex).Width - DividersWidth, sbar.Height - 2)
    End Sub
#End Region

#Region " Batch File Operation "
    ''' <summary>
    ''' Logs B as two uppercase hex digits, high nibble first. Each nibble is offset onto the ASCII
    ''' digits from &amp;H30, and values above &amp;H39 get 7 more to reach "A" at &amp;H41. For
    ''' &amp;HB7, the high nibble 11 becomes &amp;H3B and then &amp;H42 "B", and the low nibble 7
    ''' becomes "7".
    ''' </summary>
    Private Sub writeHex(ByVal B As Byte)

        Dim digitCode As Byte
        'high nibble
        digitCode = SHR(B, 4) + &H30
        If digitCode > &H39 Then digitCode = digitCode + 7
        Log(Chr(digitCode))
        'low nibble
        digitCode = (B And &HF) + &H30
        If digitCode > &H39 Then digitCode = digitCode + 7
        Log(Chr(digitCode))

    End Sub
#End Region

#Region " Web updates "
    ''' <summary>
    ''' Runs the web version check only when more than updateTime days have passed since the
    ''' yyyy.MM.dd date in lastUpDate. A lastUpDate 40 days old gives daysDiff 40, which triggers
    ''' the check only if updateTime is below 40.
    ''' </summary>
    Public Sub checkForUpdates()
        Dim dateParts(2) As String
        Dim daysDiff, today As Long
        Dim schDay, schMonth, schYear As String

        ' lastUpDate needs at least three dot-separated parts. With fewer, dateParts(2) throws.
        dateParts = Split(lastUpDate, ".")

        schDay = dateParts(2)
        schMonth = dateParts(1)
        schYear = dateParts(0)

        ' Both dates become day numbers, so their difference is in days across months and years.
        daysDiff = CLng(DateSerial(schYear, schMonth, schDay).ToOADate)

        schYear = CStr(Now.Year)
        ' Month and day are padded to two characters, but DateSerial converts the strings to
        ' numbers, so the padding does not change the day number.
        schMonth = "00" & CStr(Now.Month)
        schDay = "00" & CStr(Now.Day)

        schMonth = schMonth.Substring(schMonth.Length - 2, 2)
        schDay = schDay.Substring(schDay.Length - 2, 2)

        ' today is a day number.
        today = CLng(DateSerial(schYear, schMonth, schDay).ToOADate)

        daysDiff = today - daysDiff

        Dim latestVersion As String
        Dim warningForm As frmWarning

        ' lastUpDate and the registry value s_upd are updated only after getWebMessage returns. A
        ' request that throws therefore leaves the old date, and the check repeats on the next
        ' call.
        If daysDiff > updateTime Then
            latestVersion = getWebMessage(webMessageTypes.web_message_update_version)
            lastUpDate = Now.ToString("yyyy.MM.dd")
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC").SetValue("s_upd", lastUpDate)

            ' When the server's version compares greater than swVersion, frmWarning is shown as a
            ' modal dialog and blocks until closed.
            If latestVersion > swVersion Then
                warningForm = New frmWarning
                warningForm.ShowDialog()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads settings from J89Y01A.xml in the working directory, when present, into shared fields
    ''' and form controls. On Error Resume Next skips any failing statement, so a missing column or
    ''' bad value leaves that field unchanged and loading goes on. Tables(1) and Tables(2) are the
    ''' second and third tables of the DataSet. When a table has several rows, the last row's values
    ''' stand.
    ''' </summary>
    Private Sub getProgramParameters()
        On Error Resume Next
        Dim db_instance As DataSet = New DataSet()
        Dim db_tables As DataTableCollection
        Dim db_rows() As DataRow
        Dim db_row As DataRow
        Dim db_table As DataTable
        Dim db_condition As String = ""
        Dim entries() As String
        Dim ix As Integer

        If File.Exists("J89Y01A.xml") Then

            db_instance.ReadXml("J89Y01A.xml")

            db_tables = db_instance.Tables

            db_table = db_tables(1)      '1. table
            ' The filter 1=1 is true for every row, so Select returns the whole table.
            db_condition = "1=1"

            db_rows = db_table.Select(db_condition)
            If db_rows.Length >= 1 Then
                For Each db_row In db_rows
                    wakeUp = db_row("wakeup")
                    maxDataSize = db_row("maxdatasize")
                    autoAdjust = db_row("autoadjust")
                    audibleWarning = db_row("audible")
                    soundFile = db_row("soundfile")
                    language = db_row("language")

                    ' reg_language is expected as an underscore followed by a two-letter code. An
                    ' empty value falls back to tr, and a code that differs from the file's is
                    ' taken from the registry; either way the choice is written back to the file.
                    If reg_language = "" Then
                        language = "tr"
                        saveLanguageInit(language)
                    ElseIf reg_language <> "_" & language Then
                        language = reg_language.Substring(1, 2)
                        saveLanguageInit(language)
                    End If

                    serialport = CInt(db_row("serialport"))
                    GSMserialport = CInt(db_row("GSMserialport"))
                    GSMseriBagli = db_row("GSMseriBagli")
                    tempItemDataPort = New Mylist("COM" & serialport, 0)
                    tempGSMDataPort = New Mylist("COM" & GSMserialport, 0)
                    webServer = CStr(db_row("webserver"))
                    updateTime = db_row("updatetime")
                    networkEnable = db_row("networkenable")
                    internetUpdate = db_row("internetupdate")
                    SendInfintern = db_row("SendInfinternet")
                    networkPassword = db_row("networkpassword")
                    company_id = getDecrypted(CStr(db_row("companyid")))
                    swVersion = db_row("version")
                    ' saat holds the hour at characters 0-1 and the minute at 3-4, so "06:30"
                    ' gives "06" and "30" for the two combo boxes.
                    modemRutinAraSaat = db_row("saat")
                    modemRutinAraSaat = modemRutinAraSaat.Substring(0, 2)
                    modemRutinAraDakika = db_row("saat")
                    modemRutinAraDakika = modemRutinAraDakika.Substring(3, 2)

                    txtMerkez.Text = db_row("merkez")
                    txtMainAlan.Text = db_row("alan")
                    txtMainTel.Text = db_row("tel")
                    ' modemChecked takes precedence over serialChecked. If neither is "True", no
                    ' radio button is changed here.
                    If db_row("modemChecked") = "True" Then
                        btnModem.Checked = True
                    ElseIf db_row("serialChecked") = "True" Then
                        btnLocal.Checked = True
                    End If
                    If db_row("peryodikAra") = "True" Then
                        chkMainPeryodik.Checked = True
                    End If

                    cmbSaat.Text = modemRutinAraSaat
                    cmbDakika.Text = modemRutinAraDakika

                Next
            End If

            db_table = db_tables(2)      '2. table
            db_condition = "1=1"

            db_rows = db_table.Select(db_condition)
            If db_rows.Length >= 1 Then
                For Each db_row In db_rows

                    ' Each list is rebuilt from a comma-separated column with the language suffix,
                    ' so language must already be set by the first table.
                    ReDim alarmDefinitions(0)
                    ReDim indefDefinitions(0)
                    ReDim internalAlarmDefinitions(0)
                    ReDim relayList(0)

                    ' Every pass stores an entry and then grows the array, so each list ends with
                    ' one unset slot. For example, "a,b,c" gives four elements, the last one
                    ' Nothing.
                    entries = Split(CStr(db_row("alarmtypes_" & language)), ",")    'split
                    For ix = 0 To UBound(entries)
                        alarmDefinitions(ix) = entries(ix)
                        ReDim Preserve alarmDefinitions(UBound(alarmDefinitions) + 1)
                    Next

                    entries = Split(CStr(db_row("alarmtable_" & language)), ",")    'split
                    For ix = 0 To UBound(entries)
                        indefDefinitions(ix) = entries(ix)
                        ReDim Preserve indefDefinitions(UBound(indefDefinitions) + 1)
                    Next

                    entries = Split(CStr(db_row("internalalarm_" & language)), ",")    'split
                    For ix = 0 To UBound(entries)
                        internalAlarmDefinitions(ix) = entries(ix)
                        ReDim Preserve internalAlarmDefinitions(UBound(internalAlarmDefinitions) + 1)
                    Next

                    entries = Split(CStr(db_row("relaylist_" & language)), ",")    'split
                    For ix = 0 To UBound(entries)
                        relayList(ix) = entries(ix)
                        ReDim Preserve relayList(UBound(relayList) + 1)
                    Next


                Next
            End If

            db_instance.Clear()
            db_instance = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Writes language into the language column of every row of the first settings table, then
    ''' saves the whole DataSet back to J89Y01A.xml. It reads the file afresh, separately from the
    ''' DataSet getProgramParameters holds while calling it. It does nothing when the file is
    ''' missing or the table has no rows.
    ''' </summary>
    Private Sub saveLanguageInit(ByVal language As String)

        Dim db_instance As DataSet = New DataSet()
        Dim db_tables As DataTableCollection
        Dim db_rows() As DataRow
        Dim db_row As DataRow
        Dim db_table As DataTable
        Dim db_condition As String = ""

        If File.Exists("J89Y01A.xml") Then

            db_instance.ReadXml("J89Y01A.xml")

            db_tables = db_instance.Tables

            db_table = db_tables(1)      '1. table
            db_condition = "1=1"

            db_rows = db_table.Select(db_condition)
            If db_rows.Length >= 1 Then
                For Each db_row In db_rows
                    db_row("language") = language
                Next
                db_instance.AcceptChanges()
                db_instance.WriteXml("J89Y01A.xml")
            End If
            db_instance.Clear()
            db_instance = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Requests the query for message from webServer and returns the first response line, or "0"
    ''' when that line is empty or absent. DoEvents lets the form process pending messages before
    ''' the call blocks for up to the 5000 ms timeout. Only web_message_update_version builds a
    ''' query. Errors such as a timeout are not caught here and reach the caller.
    ''' </summary>
    Public Function getWebMessage(ByVal message As webMessageTypes) As String
        Dim myWebRequest As WebRequest
        Dim myWebResource As Stream
        Dim myStreamReader As StreamReader
        Dim Query As String = ""
        Dim line As String

        getWebMessage = vbNullString

        System.Windows.Forms.Application.DoEvents()

        Select Case message
            Case webMessageTypes.web_message_update_version
                Query = "http://" + webServer + "?operation=latestVersion&type=1"
        End Select

        myWebRequest = WebRequest.Create(Query)
        myWebRequest.Proxy = WebRequest.DefaultWebProxy
        myWebRequest.Timeout = 5000

        'response
        myWebResource = myWebRequest.GetResponse().GetResponseStream()
        myStreamReader = New StreamReader(myWebResource)
        line = myStreamReader.ReadLine()
        ' Closing the reader also closes the response stream.
        myStreamReader.Close()
        If line = "" Then line = "0"
        getWebMessage = line

    End Function
#End Region

#Region " Windows Notification "
    ''' <summary>
    ''' Shows the tray icon with message as its tooltip, loading the icon chosen by type from the
    ''' icons folder under the working directory. A type outside the three cases changes nothing.
    ''' </summary>
    Private Sub NotifyIconMessage(ByVal message As String, ByVal type As notifyMessage)
        ' The icon shown before is disposed once the new one has taken its place.
        Dim oldIcon As Icon = NotifyIcon1.Icon
        Select Case type
            Case notifyMessage.warning
                NotifyIcon1.Icon = New Icon("icons/warning.ico")
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = message
            Case notifyMessage.update
                NotifyIcon1.Icon = New Icon("icons/update.ico")
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = message
            Case notifyMessage.info
                NotifyIcon1.Icon = New Icon("icons/info.ico")
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = message
        End Select
        If oldIcon IsNot Nothing AndAlso oldIcon IsNot NotifyIcon1.Icon Then oldIcon.Dispose()
    End Sub
#End Region

#Region " Utility "
    ''' <summary>
    ''' Halves reports/report.txt by keeping its second half, starting at the first line break found
    ''' there so no line is cut, and puts the column header back on top. The Integer assignment
    ''' rounds the division: a 101-character file gives ix = 50 from 49.5 and keeps the last 51
    ''' characters.
    ''' </summary>
    Private Sub reduceReportFileSize()

        Dim str, fileName As String
        Dim ix, iy As Integer

        fileName = "reports/report.txt"
        Dim streamwriterWrite As System.IO.TextWriter
        Dim streamreaderRead As System.IO.TextReader

        str = String.Empty
        ix = 0
        iy = 0

        streamreaderRead = System.IO.File.OpenText(fileName)
        str = streamreaderRead.ReadToEnd

        streamreaderRead.Close()

        ix = str.Length / 2 - 1
        iy = str.Length - ix
        str = str.Substring(ix, iy)
        ' The kept text starts with that line break, so the header added below ends up on its own
        ' line. The kept half must contain a line break, because a -1 from IndexOf makes Substring
        ' throw. An empty file already fails at the first Substring.
        ix = str.IndexOf(vbNewLine)
        iy = str.Length - ix
        str = str.Substring(ix, iy)

        ' CreateText replaces the file's previous contents.
        streamwriterWrite = System.IO.File.CreateText(fileName)

        str = "data_name|data_value|data_date" & str
        streamwriterWrite.Write(str)
        streamwriterWrite.Flush()
        streamwriterWrite.Close()

    End Sub
#End Region

#Region " Data Upgrading "
    ''' <summary>
    ''' Reads the whole file chosen in dlgOpen into firmwareImage and sets endPart to 512. This
    ''' happens only when the file named by DATA_NAME exists at the time of the call.
    ''' </summary>
    Private Sub getBINToMEM()
        If File.Exists(DATA_NAME) Then
            DATA_NAME = dlgOpen.FileName

            firmwareImage = My.Computer.FileSystem.ReadAllBytes(DATA_NAME)

            Me.endPart = 512    '32768
        End If
    End Sub
#End Region

    ''' <summary>
    ''' SHR shifts to the right, so the exponent it takes is negated.
    ''' </summary>
    Private Const Xor_OpTest As Boolean = True

End Class
