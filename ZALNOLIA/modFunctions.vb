Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Xml
Module modFunctions
    Public frmMainLocal As Boolean
    Public frmMainModem As Boolean

#Region " Form Functions"
    Public activeChildForm As New Form
    Public activeChildForm2 As New Form
    Public activeChildForm3 As New Form
    Public noktaIndex As Integer
#End Region

    Public Const ggsFile As String = "J89Y01A.xml"
    Public Const parametersFile As String = "parameters.txt"
    Public Const reportFile As String = "reports/report.txt"
    Public Const softwareVersion As String = "2.021"
    Public LocRM As System.Resources.ResourceManager
    Public reg_language As String
    Public webServer As String
    Public wakeUp As Boolean
    Public maxDataSize As Integer
    Public modemRutinAraSaat As String
    Public modemRutinAraDakika As String
    Public autoAdjust As Boolean
    Public audibleWarning As Boolean
    Public soundFile As String
    Public language As String
    Public serialport As Integer
    Public GSMserialport As Integer
    Public GSMseriBagli As Boolean
    Public updateTime As Integer
    Public networkEnable As Boolean
    Public lastUpDate As String
    Public swVersion As String
    Public swVersion2 As String
    Public internetUpdate As Boolean
    Public SendInfintern As Boolean
    Public showGaugesInDesignMode As Boolean
    Public saveParametersToDevice As Boolean
    Public saveParametersToFile As Boolean
    Public networkPassword As String
    Public remoteNetworkPassword As String
    Public devicePassword As String
    Public passwordForDevice As Boolean
    Public clientIP As String
    Public serverId As Integer
    Public remoteServerId As Integer
    Public company_id As String
    Public userPassword As String
    Public isGaugeFromOpen As Boolean
    Public isDeviceConnected As Boolean
    Public gaugeForm As Form
    Public chartForm As Form
    ''' <summary>
    ''' Created when the module is first used. main replaces it with a fresh instance after each
    ''' close that had saveOptions set, so other code should read this field again rather than keep
    ''' its own reference across a restart.
    ''' </summary>
    Public mainForm As New frmMain
    ''' <summary>
    ''' Read by main once Application.Run returns: True builds new forms and runs again, False ends
    ''' the program. main clears it after every restart, so each restart needs it set anew.
    ''' </summary>
    Public saveOptions As Boolean
    ''' <summary>
    ''' gaugeNames supplies the keys that updateGaugeValues walks. gaugeVariables maps each key to
    ''' the name of a public field of this module, gaugeControls maps it to a gauge kind (5 selects
    ''' setValue), and gaugeValues receives the last value read.
    ''' </summary>
    Public gaugeNames As Scripting.Dictionary
    Public gaugeVariables As Scripting.Dictionary
    Public gaugeControls As Scripting.Dictionary
    Public gaugeValues As Scripting.Dictionary
    Public gaugeUnits As Scripting.Dictionary
    Public eepromVariables As Scripting.Dictionary
    Public lanComputerName As String
    Public internetComputerIP As String
    Public internetComputerName As String
    Public connectedToRemoteComputer As Boolean
    Private ctlTestGauge1 As New AxpelnoNo.AxctlGauge()
    Private ctlTestGauge2 As New AxrenveBex.AxctlGauge()
    Private ctlTestGauge3 As New AxminoDor.AxctlGauge()
    Private ctlTestGauge5 As New AxmireRio.AxctlGauge()
    Private ctlTestGauge6 As New AxmelvoLio.AxctlGauge()
    Private ctlTestGauge7 As New AxdtkmGauge7.AxctlGauge()
    Private frmSG As New frmShowGauges
    ''' <summary>
    ''' Rebuilt by main together with mainForm whenever the main window is restarted.
    ''' </summary>
    Public WithEvents newForm As New frmParameters
    Public GaugeAcik As Boolean
    Public networkVoltagePhaseR As Double
    Public networkVoltagePhaseS As Double
    Public networkVoltagePhaseT As Double
    Public networkVoltagePhaseRS As Double
    Public networkVoltagePhaseST As Double
    Public networkVoltagePhaseTR As Double
    Public networkCurrentPhaseR As Double
    Public networkCurrentPhaseS As Double
    Public networkCurrentPhaseT As Double
    Public networkFrequency As Double
    Public networkKWPhaseR As Double
    Public networkKWPhaseS As Double
    Public networkKWPhaseT As Double
    Public networkKVAPhaseR As Double
    Public networkKVAPhaseS As Double
    Public networkKVAPhaseT As Double
    Public networkKVArPhaseR As Double
    Public networkKVArPhaseS As Double
    Public networkKVArPhaseT As Double
    Public networkCosPhiPhaseR As Double
    Public networkCosPhiPhaseS As Double
    Public networkCosPhiPhaseT As Double
    Public networkKW As Double
    Public networkKVA As Double
    Public networkKVAr As Double
    Public networkCosPhi As Double
    Public generatorVoltagePhaseU As Double
    Public generatorVoltagePhaseV As Double
    Public generatorVoltagePhaseW As Double
    Public generatorVoltagePhaseUV As Double
    Public generatorVoltagePhaseVW As Double
    Public generatorVoltagePhaseWU As Double
    Public generatorCurrentPhaseU As Double
    Public generatorCurrentPhaseV As Double
    Public generatorCurrentPhaseW As Double
    Public generatorFrequency As Double
    Public generatorKWPhaseU As Double
    Public generatorKWPhaseV As Double
    Public generatorKWPhaseW As Double
    Public generatorKVAPhaseU As Double
    Public generatorKVAPhaseV As Double
    Public generatorKVAPhaseW As Double
    Public generatorKVArPhaseU As Double
    Public generatorKVArPhaseV As Double
    Public generatorKVArPhaseW As Double
    Public generatorCosPhiPhaseU As Double
    Public generatorCosPhiPhaseV As Double
    Public generatorCosPhiPhaseW As Double
    Public generatorKW As Double
    Public generatorKVA As Double
    Public generatorKVAr As Double
    Public generatorCosPhi As Double
    Public synchronoscopePhaseAngle As Double
    Public voltageHarmony As Double
    Public engineRPM As Double
    Public batteryVoltage As Double
    Public waterTemperature As Double
    Public oilPressure As Double
    Public oilTemperature As Double
    Public fuelLevel As Double
    Public led1 As Byte
    Public led2 As Byte
    Public relOut1 As Byte
    Public relOut2 As Byte
    ''' <summary>
    ''' status, led1 and led2 are passed together to CtlStatus2.setStatus by updateGaugeValues.
    ''' </summary>
    Public status As Byte
    Public totalKW As Double
    Public totalKVA As Double
    Public totalKVAr As Double
    Public KWRequest As Double
    Public KVARRequest As Double
    Public GOVControl As Double
    Public AVRControl As Double
    Public totalEngineCranks As Integer
    Public totalGensetRuns As Integer
    Public totalGensetOnLoads As Integer
    Public totalEngineHours As Double
    Public timeToServiceEngineHours As Double
    Public timeToServiceDays As Double
    Public alarm1 As Byte
    Public alarm2 As Byte
    Public alarm3 As Byte
    Public alarm4 As Byte
    Public loaddump1 As Byte
    Public loaddump2 As Byte
    Public loaddump3 As Byte
    Public loaddump4 As Byte
    Public warning1 As Byte
    Public warning2 As Byte
    Public warning3 As Byte
    Public warning4 As Byte
    Public warningOnOf As Byte
    ''' <summary>
    ''' Comma-separated list; updateGaugeValues shows each entry on its own line by replacing every
    ''' comma with a line break.
    ''' </summary>
    Public alarmString As String
    Public visualWarnings As Byte
    ''' <summary>
    ''' deviceDate through deviceSecond feed the digital clock and date controls in
    ''' updateGaugeValues.
    ''' </summary>
    Public deviceDate As Byte
    Public deviceMonth As Byte
    Public deviceYear As Byte
    Public deviceHour As Byte
    Public deviceMinute As Byte
    Public deviceSecond As Byte
    ''' <summary>
    ''' 256 bytes (0 to 255). formatEEPROMMessage reads counters from 0 to 53, the device date from
    ''' 54 to 56, LAST_JR from 94 and 95, and 32 journal records of 5 bytes from 96, the last record
    ''' ending exactly at 255.
    ''' </summary>
    Public eepromBuf(255) As Byte
    ''' <summary>
    ''' 1024 bytes (0 to 1023). formatProgramMessage reads it and overWriteProgramMessage writes it
    ''' with the same offsets; bytes that neither routine names keep whatever the buffer last held.
    ''' </summary>
    Public programBuf(1023) As Byte
    Public eepromBufFile(255) As Byte
    ''' <summary>
    ''' File-side image; overWriteProgramMessageFile writes it with the same offsets that
    ''' overWriteProgramMessage uses for programBuf.
    ''' </summary>
    Public programBufFile(1023) As Byte
    Public toplamBuf(1279) As Byte
    Public eepromCheck(1278) As Byte
    Public saveToFileCheck(1279) As Boolean
    Public sifreTamamStatus As Byte
    Public parameterModified As Boolean
    Public tempItemDataPort As New Mylist("COM1", "0")
    Public tempGSMDataPort As New Mylist("COM1", "0")
    Public modemAcildi As Boolean
    Public modemOperasyonu As Boolean
    Public comAcildi As Boolean
    Public connected_2400 As Boolean
    Public RUNCNT As Double
    Public SERCNT_R As Double
    Public SERCNT_D As Double
    Public TOTAL_KW As Double
    Public TOTAL_KVA As Double
    Public TOTAL_KVAR As Double
    Public ENG_CRANK As Double
    Public GEN_RUN As Double
    Public GEN_LOAD As Double
    Public DATETIM As String
    Public LAST_JR As Integer
    ''' <summary>
    ''' 33 slots, of which formatEEPROMMessage fills indexes 0 to 31.
    ''' </summary>
    Public JOURNALS(32) As Alarm
    ''' <summary>
    ''' Text tables for checkAlarmType: alarmDefinitions is indexed by alarm code \ 32,
    ''' indefDefinitions by an INDEF low byte, and internalAlarmDefinitions by code minus (group +
    ''' 1) * 8. They must be loaded before formatEEPROMMessage runs.
    ''' </summary>
    Public alarmDefinitions() As String
    Public MarkIndefDefinitions(7) As Integer
    Public SITE_IDefinitions(19) As Byte
    Public indefDefinitions() As String
    Public internalAlarmDefinitions() As String
    Public relayList() As String
    Public generatorParameters() As String
    Public generatorProgramTypes() As Integer
    Public generatorParameterLimits() As Integer
    Public factoryConfiguration() As String
    Public factoryConfigTypes() As Integer
    Public factoryConfigLimits() As Integer
    Public limitsByName As Scripting.Dictionary
    Public operatingMode() As String
    Public operatingModeTypes() As Integer
    Public operatingModeLimits() As Integer
    Public generalCounters() As String
    ''' <summary>
    ''' One entry per byte of programBuf 0 to 23, copied both ways without conversion.
    ''' </summary>
    Public RELDEF(23) As Integer
    Public CURR_T As Integer
    ''' <summary>
    ''' formatProgramMessage fills only Value, from bytes 26 and 27; neither overWrite routine
    ''' writes those two bytes back.
    ''' </summary>
    Public NO_MODIF As byteType
    ''' <summary>
    ''' Word tables read by getProgramParamArray from offsets 64, 80, 128 and 136 (8, 13, 4 and 19
    ''' entries). INDEF(n).LowByte also picks the text for in-group alarm codes 0 to 7 in
    ''' checkAlarmType.
    ''' </summary>
    Public INDEF(7) As byteType
    Public GEN(12) As byteType
    Public PASS(3) As byteType
    Public CON(18) As byteType
    Public SITE_ID As String
    Public exerciserStart As Byte
    Public excersizerDuraiton As Byte
    Public exerciserPeriod As Byte
    Public exerciserType As Byte
    Public SMSenable As Byte
    Public exerciseOn As Byte
    Public modemCall As Byte
    Public warningOn As Byte
    ''' <summary>
    ''' Holds LongToBinary's text for programBuf byte 176 (and the next field for byte 177). The
    ''' flag bits are read from the rightmost characters, so bit n sits at position Length - 1 - n.
    ''' </summary>
    Private progBuf176 As String
    Private progBuf177 As String
    Public InternalModem As Byte
    Public externalDC As Byte
    Public externalDClowLimitLowByte As Byte
    Public externalDClowLimitHighByte As Byte
    Public externalDChighLimitLowByte As Byte
    Public externalDChighLimitHighByte As Byte
    Public j1939enable As Byte
    Public secLangEnable As Byte
    Public parWithMains As Byte
    Public psiOilPressure As Byte
    Public Ftemp As Byte
    Public IdleTimer As Byte
    Public currentLimit As Byte
    Public j1939brand As Byte
    Public j1939model As Byte
    Public modbusAddress As Byte
    Public maxRunTime As Byte
    Public gasDelay As Byte
    Public voltageTransforRatio As Byte
    ''' <summary>
    ''' For these two-byte parameters at programBuf 212 to 247, only LowByte and HighByte are filled
    ''' and written back; Value is not computed for them.
    ''' </summary>
    Public OPMOD_00 As byteType
    Public OP_MODE As byteType
    Public FRQ_LIM As byteType
    Public SYN_LIM As byteType
    Public FRQ_STR As byteType
    Public FRQ_GAIN As byteType
    Public KW_RAMP As byteType
    Public KW_GAIN As byteType
    Public SOFT_TMR As byteType
    Public PAR_TIM As byteType
    Public REVERSE As byteType
    Public VECTOR As byteType
    Public MAINS_POW As byteType
    Public ENG_START As byteType
    Public ENG_STOP As byteType
    Public DUAL_START As byteType
    Public DUAL_STOP As byteType
    Public FRQ_GAIN_2 As byteType
    Public OutputPower As Byte
    Public OutputPowerFactor As Byte
    Public TELNO1 As String
    Public TELNO2 As String
    ''' <summary>
    ''' 32 words read and written from programBuf offset 288.
    ''' </summary>
    Public WORKOUT(31) As byteType
    ''' <summary>
    ''' 32 entries each, of which the program-buffer routines use indexes 0 to 16, 4 bytes per
    ''' entry, from offset 320 for SENSOR1 and 384 for SENSOR2.
    ''' </summary>
    Public SENSOR1(31) As sensorType
    Public SENSOR2(31) As sensorType
    Public CALIB_R As Integer
    Public CALIB_S As Integer
    Public CALIB_T As Integer
    Public CALIB_U As Integer
    Public CALIB_V As Integer
    Public CALIB_W As Integer
    Public CALIB_MA1 As Integer
    Public CALIB_MA2 As Integer
    Public CALIB_MA3 As Integer
    Public CALIB_A1 As Integer
    Public CALIB_A2 As Integer
    Public CALIB_A3 As Integer
    Public CALIB_BAT As Integer
    ''' <summary>
    ''' Loop variable of GetControl; after a call it holds the matching control or the last one
    ''' inspected.
    ''' </summary>
    Private ctrl As Control
    Private Const FLAG_ICC_FORCE_CONNECTION As Byte = 1

    Public Declare Sub CopyMemoryByte Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As Byte, ByVal Source As Int64, ByVal Length As Int64)
    Public Declare Sub CopyMemoryWord Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As Integer, ByVal Source As Int64, ByVal Length As Int64)

    ''' <summary>
    ''' wininet call that returns 0 (ERROR_SUCCESS) when a connection to the Internet can be
    ''' attempted, or an error code otherwise.
    ''' </summary>
    Private Declare Function InternetAttemptConnect Lib "wininet" Alias "InternetAttemptConnect" (ByVal dwReserved As Integer) As Integer

    ''' <summary>
    ''' Prefixes the text with &amp;H and lets CLng parse it as hexadecimal, so "FF" gives 255 and
    ''' "1A" gives 26. Characters that are not hex digits make CLng throw.
    ''' </summary>
    Public Function HexToDec(ByVal hexVal As String) As Long
        Return CLng("&H" & hexVal)
    End Function

    ''' <summary>
    ''' Widens to Long before Hex, giving upper-case digits with no padding: 255 gives "FF" and 10
    ''' gives "A". A negative value yields the 16-digit 64-bit form, so -1 gives "FFFFFFFFFFFFFFFF".
    ''' </summary>
    Public Function DecToHex(ByVal decVal As Integer) As String
        Return Hex(CLng(decVal))
    End Function

    ''' <summary>
    ''' Keeps bits 0 to 7: 4660 (&amp;H1234) gives 52 (&amp;H34). A negative value keeps its
    ''' two's-complement low byte, so -1 gives 255.
    ''' </summary>
    Public Function loByte(ByVal data As Integer) As Byte
        Return CByte(data And 255L)
    End Function

    Public Function loBytePartNo(ByVal data As Integer) As Byte
        Return CByte(data And 255)
    End Function

    ''' <summary>
    ''' Integer division runs before And, so the value is (data \ 256) And 255: 4660 gives 18
    ''' (&amp;H12). For 0 to 65535 this is bits 8 to 15.
    ''' </summary>
    Public Function hiByte(ByVal data As Integer) As Byte
        Return CByte(data \ 256 And 255L)
    End Function

    Public Function hiBytePartNo(ByVal data As Integer) As Byte
        Return CByte(data \ 256 And 255L)
    End Function

    ''' <summary>
    ''' Pads the binary text to at least 8 digits, keeps the last 8, and returns the right-hand four
    ''' bits: 167 ("10100111") gives 7. Only the lowest byte of larger values is considered.
    ''' </summary>
    Public Function loNibble(ByVal data As Integer) As Integer
        Dim bits As String = "00000000" & cBIN(data)
        bits = bits.Substring(bits.Length - 8, 8)
        Return System.Convert.ToInt16(bits.Substring(4, 4), 2)
    End Function

    ''' <summary>
    ''' Same padding as loNibble, but returns the left-hand four of the last 8 bits: 167
    ''' ("10100111") gives 10.
    ''' </summary>
    Public Function hiNibble(ByVal data As Integer) As Integer
        Dim bits As String = "00000000" & cBIN(data)
        bits = bits.Substring(bits.Length - 8, 8)
        Return System.Convert.ToInt16(bits.Substring(0, 4), 2)
    End Function

    ''' <summary>
    ''' Unsigned little-endian pair, range 0 to 65535: (&amp;H34, &amp;H12) gives 4660.
    ''' getProgramParamArray, getProgramSensorArray and the EEPROM decoding all rely on this form.
    ''' </summary>
    Public Function CWord(ByVal lowByte As Byte, ByVal highByte As Byte) As Integer
        Return highByte * 256 Or lowByte
    End Function

    ''' <summary>
    ''' Choosing this overload always reads the pair as a signed 16-bit value, whatever the flag
    ''' holds. BitConverter uses the machine's byte order; on little-endian hardware (255, 255)
    ''' gives -1 and (0, 128) gives -32768.
    ''' </summary>
    Public Function CWord(ByVal lowByte As Byte, ByVal highByte As Byte, ByVal signed As Boolean) As Integer
        Dim bytes(1) As Byte
        bytes(0) = lowByte
        bytes(1) = highByte
        Return BitConverter.ToInt16(bytes, 0)
    End Function

    ''' <summary>
    ''' Sign-and-magnitude pair: a high byte of exactly 128 negates the low byte, and any other high
    ''' byte is ignored. (30, 128) gives -30, while (30, 0) and (30, 1) both give 30, so the
    ''' magnitude never exceeds 255.
    ''' </summary>
    Public Function CWordSync(ByVal lowByte As Byte, ByVal highByte As Byte) As Integer
        Dim result As Integer = lowByte
        If highByte = 128 Then
            result = result * -1
        End If
        Return result
    End Function

    ''' <summary>
    ''' Binary text with no leading zeros: 5 gives "101" and 0 gives "0". A negative value gives the
    ''' full 32-digit two's-complement form. The flag packing in overWriteProgramMessage depends on
    ''' 0 and 1 giving exactly one digit.
    ''' </summary>
    Public Function cBIN(ByVal data As Integer) As String
        Return System.Convert.ToString(data, 2)
    End Function

    ''' <summary>
    ''' Joins two 16-bit words into hi * 65536 + lo after cutting each word to its last four hex
    ''' digits: lo &amp;H5678 with hi &amp;H1234 gives 305419896 (&amp;H12345678). A high word of
    ''' &amp;H8000 or more overflows Integer; the exception is caught, a message box shows it, and 0
    ''' is returned.
    ''' </summary>
    Public Function CDouble(ByVal loWord As Integer, ByVal hiWord As Integer) As Long
        Dim result As Long
        Try
            hiWord = Long.Parse(("0000" & Hex(hiWord)).Substring(("0000" & Hex(hiWord)).Length - 4, 4), System.Globalization.NumberStyles.HexNumber)
            loWord = Long.Parse(("0000" & Hex(loWord)).Substring(("0000" & Hex(loWord)).Length - 4, 4), System.Globalization.NumberStyles.HexNumber)
            result = Integer.Parse(CStr(hiWord * 65536 Or loWord), System.Globalization.NumberStyles.Integer)
        Catch ex As Exception
            MsgBox("Error in Cdouble aha da burda " & ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Cuts each value to the last four characters of its decimal text, then writes the high digits
    ''' followed by the low digits padded to four, and reads the whole as hexadecimal. Example: hi
    ''' 12 and lo 34 give "&amp;H120034", which is 1179700. A conversion error shows a message box
    ''' and returns 0.
    ''' </summary>
    Public Function CDoubleHndM(ByVal loWord As Double, ByVal hiWord As Double) As Long
        Dim result As Long
        Try
            hiWord = CDbl(("0000" & hiWord).Substring(("0000" & hiWord).Length - 4, 4))
            loWord = CDbl(("0000" & loWord).Substring(("0000" & loWord).Length - 4, 4))
            result = CLng("&H" & hiWord & Format(loWord, "0000"))
        Catch ex As Exception
            MsgBox("Error in Cdouble aha da burda " & ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Zero-pads the binary text and keeps the last 8 digits: 5 gives "00000101".
    ''' formatEEPROMMessage slices the journal bit fields out of this fixed-width text.
    ''' </summary>
    Public Function make8BitString(ByVal data As Integer) As String
        Dim result As String = "00000000" & cBIN(data)
        result = result.Substring(result.Length - 8, 8)
        Return result
    End Function

    ''' <summary>
    ''' Produces all 64 bits, most significant first, prefixed with "&amp;B". With separate_bytes
    ''' the bits are split into eight groups of 8 joined by single spaces, so 5 gives a 73-character
    ''' string ending in "00000101". Negative values show their two's-complement bits.
    ''' </summary>
    Public Function LongToBinary(ByVal long_value As Long, Optional ByVal separate_bytes As Boolean = True) As String
        Dim hex_string As String = long_value.ToString("X")
        ' Pads to 16 hex digits so that each digit can be expanded to exactly four bits.
        hex_string = New String("0"c, 16 - hex_string.Length) & hex_string

        Dim result_string As String = ""
        For digit_num As Integer = 0 To 15
            Dim digit_value As Integer = Integer.Parse(hex_string.Substring(digit_num, 1), System.Globalization.NumberStyles.HexNumber)
            ' Masks 8, 4, 2 and 1 test the bits of one hex digit from most to least significant:
            ' digit A (10) gives "1010".
            Dim factor As Integer = 8
            Dim nibble_string As String = ""
            For bit As Integer = 0 To 3
                If (digit_value And factor) <> 0 Then
                    nibble_string &= "1"
                Else
                    nibble_string &= "0"
                End If
                factor \= 2
            Next bit
            result_string &= nibble_string
        Next digit_num

        If separate_bytes Then
            Dim separated As String = ""
            For i As Integer = 0 To result_string.Length - 8 Step 8
                separated = separated & result_string.Substring(i, 8) & " "
            Next i
            ' Drops the space added after the last group.
            result_string = separated.Substring(0, separated.Length - 1)
        End If

        Return "&B" & result_string
    End Function

    ''' <summary>
    ''' WinForms needs a single-threaded apartment on the UI thread. The loop runs the current
    ''' mainForm until it closes, then either restarts with new forms or ends the program, depending
    ''' on saveOptions.
    ''' </summary>
    <STAThread()> _
    Public Sub main()
        Do
            Application.Run(mainForm)
            ' A form closed by Application.Run is disposed and cannot run again, so each restart
            ' needs the newly built instances below.
            If saveOptions Then
                mainForm = New frmMain 'Re-initialise a new frmMain
                newForm = New frmParameters
                ' Cleared so that the next close ends the program unless saveOptions is set again.
                saveOptions = False
            Else
                Exit Do
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Searches only objForm's direct Controls collection, so controls inside panels or group boxes
    ''' are not found. It returns the first control whose Name matches exactly (binary,
    ''' case-sensitive comparison), or Nothing. The call is late-bound, so any object with a
    ''' Controls collection is accepted.
    ''' </summary>
    Public Function GetControl(ByVal objForm As Object, ByVal name As String) As Control
        Dim result As Control = Nothing
        For Each ctrl In objForm.Controls
            If ctrl.Name = name Then
                result = ctrl
                Exit For
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Fades the form in from fully transparent. Each pass of the inner loop adds 0.003 to Opacity
    ''' until the Timer has moved past Start plus 0.0001 seconds, so the speed depends on how many
    ''' passes fit in that time. No messages are processed while it runs, so the UI is blocked until
    ''' Opacity reaches 1.
    ''' </summary>
    Public Sub ShowForm(ByVal Form As System.Windows.Forms.Form)
        Dim O As System.Windows.Forms.Form = Form
        Dim Start As Single
        Dim Delay As Single
        Dim Delta As Single
        O.Opacity = 0
        Delta = 0.003
        Delay = 0.0001
        Do Until O.Opacity >= 1.0
            Start = Microsoft.VisualBasic.DateAndTime.Timer
            Do Until DateAndTime.Timer >= Start + Delay
                O.Opacity = O.Opacity + Delta
            Loop
        Loop
        O = Nothing
    End Sub

    ''' <summary>
    ''' Lowers Opacity by 0.003 steps until it is at or below 0.16, calling DoEvents once per outer
    ''' pass. It neither hides nor closes the form, so the caller must do that afterwards.
    ''' </summary>
    Public Sub HideForm(ByVal Form As System.Windows.Forms.Form)
        Dim Delta As Single = 0.003
        Dim Delay As Single = 0.0001
        Dim Start As Single
        Dim O As System.Windows.Forms.Form = Form
        Do Until O.Opacity <= 0.16
            Application.DoEvents()
            Start = DateAndTime.Timer
            Do Until DateAndTime.Timer >= Start + Delay
                O.Opacity = O.Opacity - Delta
            Loop
        Loop
        O = Nothing
    End Sub

    ''' <summary>
    ''' Scans the direct children of frmCtl for a control named gaugeName whose runtime type is
    ''' AxpelnoNo, AxrenveBex or AxminoDor AxctlGauge, and returns GetControl's result for that
    ''' name. A match of any other gauge type, or no match at all, returns Nothing. The loop
    ''' variable is the module field ctl, which is reset to Nothing at the end.
    ''' </summary>
    Public Function getGauge1(ByVal frmCtl As Control, ByVal gaugeName As String) As Object
        getGauge1 = Nothing
        For Each ctl In frmCtl.Controls
            If ctl.Name = gaugeName Then
                If ctl.GetType().ToString() = "AxpelnoNo.AxctlGauge" Then
                    Dim Gauge As New AxpelnoNo.AxctlGauge()
                    Gauge = GetControl(frmCtl, ctl.Name)
                    getGauge1 = Gauge
                End If
                If ctl.GetType().ToString() = "AxrenveBex.AxctlGauge" Then
                    Dim Gauge As New AxrenveBex.AxctlGauge()
                    Gauge = GetControl(frmCtl, ctl.Name)
                    getGauge1 = Gauge
                End If
                If ctl.GetType().ToString() = "AxminoDor.AxctlGauge" Then
                    Dim Gauge As New AxminoDor.AxctlGauge()
                    Gauge = GetControl(frmCtl, ctl.Name)
                    getGauge1 = Gauge
                End If

            End If
        Next
        ctl = Nothing

    End Function
    ''' <summary>
    ''' ctl is written by the For Each in getGauge1.
    ''' </summary>
    Private ctl, ctl2 As Control
    ''' <summary>
    ''' Counts the characters from index 1 up to the last one that compare equal to 0, so "1000"
    ''' gives 3. Under Option Strict Off each character is compared as a number, so a character that
    ''' cannot convert to a number throws InvalidCastException.
    ''' </summary>
    Public Function countZeros(ByVal data As String) As Integer

        Dim zeroCount As Integer = 0

        For i As Integer = 1 To Len(data) - 1
            If data.Substring(i, 1) = 0 Then
                zeroCount = zeroCount + 1
            End If
        Next

        Return zeroCount

    End Function
    ''' <summary>
    ''' Busy-waits by polling Timer and rounding it to whole seconds. The first poll always counts
    ''' as a change because OldTime starts at 0, adding 1000, and each later change of the rounded
    ''' second adds another 1000 until the total reaches (DelaySeconds + 1) * 1000. Delay(2)
    ''' therefore returns after between one and two seconds, with the CPU spinning and no messages
    ''' pumped.
    ''' </summary>
    Public Sub Delay(ByVal DelaySeconds As Integer)
        Dim TotalDelayed As Integer
        Dim CurrentTime As Integer, OldTime As Integer
        TotalDelayed = 0
        OldTime = 0
        While TotalDelayed < ((DelaySeconds + 1) * 1000)
            CurrentTime = DateAndTime.Timer
            If (CurrentTime <> OldTime) Then
                OldTime = DateAndTime.Timer
                TotalDelayed = TotalDelayed + 1000
            End If
        End While
    End Sub
    ''' <summary>
    ''' Recursively keeps each leading character for which IsNumeric is true and drops the rest, so
    ''' "a1b2" gives "12" and "" gives "". Each character costs one level of recursion.
    ''' </summary>
    Public Function ExtractNumbers(ByVal p_sNumericString As String) As String
        Dim sNumericString As String
        sNumericString = ""
        If p_sNumericString <> "" Then
            Trim(p_sNumericString)
            If IsNumeric(Left(p_sNumericString, 1)) Then
                sNumericString = sNumericString & Left(p_sNumericString, 1) & ExtractNumbers((Right(p_sNumericString, Len(p_sNumericString) - 1)))
            Else
                sNumericString = sNumericString & ExtractNumbers((Right(p_sNumericString, Len(p_sNumericString) - 1)))
            End If
        End If
        ExtractNumbers = sNumericString
    End Function
    ''' <summary>
    ''' Double.Parse uses the current culture, so whether "1,5" or "1.5" parses depends on regional
    ''' settings; invalid text throws.
    ''' </summary>
    Public Function myDouble(ByVal strNum As String) As Double
        myDouble = Double.Parse(strNum)
    End Function
    ''' <summary>
    ''' Opens the reports folder, relative to the current directory, through the text ODBC driver
    ''' and queries report.txt for one data_name and one 8-character date prefix, sorted by
    ''' data_date. Because the cursor is client-side, the recordset stays readable after it is
    ''' detached and the connection closed. When there are rows, the cursor is moved count rows past
    ''' the first, so count 0 leaves it on the first row.
    ''' </summary>
    Public Function getReport(ByVal data_name As String, ByVal data_date As String, ByVal count As Integer) As ADODB.Recordset
        getReport = Nothing
        Dim con As New ADODB.Connection
        Dim scr As ADODB.Command
        Dim rs As ADODB.Recordset
        con.Open("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & "reports" & "; Extensions=asc,csv,tab,txt")
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        scr = New ADODB.Command
        scr.ActiveConnection = con
        ' data_date values are compared on their first 8 characters, the date part of the layout
        ' that formatDateStr reads (year at 0, month at 4, day at 6), so the caller passes just
        ' those 8 characters.
        scr.CommandText = "SELECT * FROM report.txt WHERE data_name = ? AND LEFT(data_date,8) = ? ORDER BY data_date ASC"
        scr.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' Appending "" turns Nothing into an empty string, and the size is at least 1 so an empty
        ' argument still gives a valid variable-length parameter.
        scr.Parameters.Append(scr.CreateParameter("data_name", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(data_name)), data_name & ""))
        scr.Parameters.Append(scr.CreateParameter("data_date", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(data_date)), data_date & ""))
        rs = New ADODB.Recordset
        Try
            rs = scr.Execute
            If Not (rs.EOF And rs.BOF) Then
                rs.MoveFirst()
                rs.Move(count)
            End If
            rs.ActiveConnection = Nothing
        Finally
            ' The connection is closed even when Execute throws; the exception still reaches the
            ' caller.
            con.Close()
        End Try
        getReport = rs
    End Function
    Public Enum dateTypes
        dateStr
        hourStr
        minStr
    End Enum
    ''' <summary>
    ''' Expects at least 12 characters laid out as year (0 to 3), month (4 to 5), day (6 to 7), hour
    ''' (8 to 9) and minute (10 to 11). Substring(10, 2) runs first for every type, so shorter text
    ''' always throws. dateStr gives "DD.MM.YYYY", hourStr the two hour digits and minStr the two
    ''' minute digits.
    ''' </summary>
    Public Function formatDateStr(ByVal dateStr As String, ByVal type As dateTypes) As String
        Dim timeStr As String = dateStr.Substring(10, 2)
        If type = dateTypes.dateStr Then
            timeStr = dateStr.Substring(6, 2) & "." & dateStr.Substring(4, 2) & "." & dateStr.Substring(0, 4)
        ElseIf type = dateTypes.hourStr Then
            timeStr = dateStr.Substring(8, 2)
        ElseIf type = dateTypes.minStr Then
            timeStr = dateStr.Substring(10, 2)
        End If
        formatDateStr = timeStr
    End Function
    ''' <summary>
    ''' Same query and cleanup as getReport, but it returns only data_name, data_date and data_value
    ''' and does not move the cursor.
    ''' </summary>
    Public Function getReportTXT(ByVal data_name As String, ByVal data_date As String) As ADODB.Recordset
        getReportTXT = Nothing
        Dim con As New ADODB.Connection
        Dim scr As ADODB.Command
        Dim rs As ADODB.Recordset
        con.Open("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & "reports" & "; Extensions=asc,csv,tab,txt")
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        scr = New ADODB.Command
        scr.ActiveConnection = con
        scr.CommandText = "SELECT data_name,data_date,data_value FROM report.txt WHERE data_name = ? AND LEFT(data_date,8) = ? ORDER BY data_date ASC"
        scr.CommandType = ADODB.CommandTypeEnum.adCmdText
        scr.Parameters.Append(scr.CreateParameter("data_name", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(data_name)), data_name & ""))
        scr.Parameters.Append(scr.CreateParameter("data_date", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(data_date)), data_date & ""))
        rs = New ADODB.Recordset
        Try
            rs = scr.Execute
            rs.ActiveConnection = Nothing
        Finally
            con.Close()
        End Try
        getReportTXT = rs
    End Function

    Public Function getEncrypted(ByVal Text As String) As String
        Dim mainKey As String
        ' The key is cut to the text's length, so each character pairs with the key character at
        ' the same position.
        mainKey = Mid("ENCRYPTION_KEY_PLACEHOLDER", 1, Len(Text))
        Return EnCrypt(Text, mainKey)
    End Function

    ''' <summary>
    ''' XOR with the same key undoes itself, so getDecrypted(getEncrypted(s)) returns s for
    ''' characters in the system ANSI code page. For example, 65 Xor 66 = 3, and 3 Xor 66 = 65.
    ''' </summary>
    Public Function getDecrypted(ByVal Text As String) As String
        Dim mainKey As String
        mainKey = Mid("ENCRYPTION_KEY_PLACEHOLDER", 1, Len(Text))
        Return DeCrypt(Text, mainKey)
    End Function

    ''' <summary>
    ''' Replaces each character with Chr of its ANSI code XOR the key character's code at the same
    ''' position, giving output of the same length. Equal characters yield Chr(0), so the result can
    ''' contain control characters. The intermediate values pass through strings via CStr and CLng.
    ''' </summary>
    Public Function EnCrypt(ByVal strCryptThis As String, ByVal g_Key As String) As String
        Dim i As Integer
        Dim strWorkTemp As String
        Dim strWorkTempA As String
        Dim strWorkTempB As String
        Dim strWorkXor As String
        strWorkTemp = ""
        For i = 1 To Len(strCryptThis)
            strWorkTempA = Asc(Mid(g_Key, i, 1))
            strWorkTempB = Asc(Mid(strCryptThis, i, 1))
            strWorkXor = CStr(CLng(strWorkTempA) Xor CLng(strWorkTempB))
            strWorkTemp = strWorkTemp & Chr(strWorkXor)
        Next
        EnCrypt = strWorkTemp
    End Function

    ''' <summary>
    ''' Performs exactly the same operation as EnCrypt; XOR is its own inverse.
    ''' </summary>
    Public Function DeCrypt(ByVal strEncrypted As String, ByVal g_Key As String) As String
        Dim i As Integer
        Dim strWorkTemp As String
        Dim strWorkTempA As String
        Dim strWorkTempB As String
        Dim strWorkXor As String
        strWorkTemp = ""
        For i = 1 To Len(strEncrypted)
            strWorkTempA = Asc(Mid(g_Key, i, 1))
            strWorkTempB = Asc(Mid(strEncrypted, i, 1))
            strWorkXor = CStr(CLng(strWorkTempA) Xor CLng(strWorkTempB))
            strWorkTemp = strWorkTemp & Chr(strWorkXor)
        Next
        DeCrypt = strWorkTemp
    End Function
    Public Function InternetConnectionExists() As Boolean

        ' Prüfung läuft Online oder Offline
        If InternetAttemptConnect(0) = 0 Then
            ' Only a zero result counts as connected; any error code gives False.
            InternetConnectionExists = True
        Else
            InternetConnectionExists = False
        End If

    End Function
    ''' <summary>
    ''' Each half is three bytes, low byte first, read as b3 * 65536 + b2 * 256 + b1 through CWord
    ''' and CDouble. The result is 24 times the high half plus the low half: bytes (10, 0, 0, 2, 0,
    ''' 0) give 2 * 24 + 10 = 58.
    ''' </summary>
    Public Function formatSixByteData(ByVal byte1 As Byte, ByVal byte2 As Byte, ByVal byte3 As Byte, _
                                          ByVal byte4 As Byte, ByVal byte5 As Byte, ByVal byte6 As Byte) As Double
        Dim total As Double
        Dim highPart As Double
        total = CDouble(CWord(byte1, byte2), CWord(byte3, 0))
        highPart = CDouble(CWord(byte4, byte5), CWord(byte6, 0))

        total = 24 * highPart + total
        Return total
    End Function
    ''' <summary>
    ''' Reads lastIndex + 1 entries: entry i takes its low byte from startIndex + 2i and its high
    ''' byte from startIndex + 2i + 1, and stores both bytes, the unsigned word and bytesLength. The
    ''' array is passed by reference value, so the caller's elements change. GEN from offset 80 puts
    ''' bytes 90 and 91 into GEN(5).
    ''' </summary>
    Public Sub getProgramParamArray(ByVal arrName As byteType(), ByVal startIndex As Integer, ByVal lastIndex As Integer, _
                                    ByVal bytesLength As Integer)
        Dim i As Integer
        For i = 0 To lastIndex
            With arrName(i)
                .LowByte = programBuf(startIndex + i * 2)
                .HighByte = programBuf(startIndex + 1 + i * 2)
                .Value = CWord(.LowByte, .HighByte)
                .BytesLength = bytesLength
            End With
        Next
    End Sub
    ''' <summary>
    ''' Inverse of getProgramParamArray that writes only LowByte and HighByte and ignores Value and
    ''' BytesLength, so an edited Value reaches programBuf only after its bytes are updated. A
    ''' LowByte or HighByte outside 0 to 255 throws OverflowException when stored into the Byte
    ''' array.
    ''' </summary>
    Public Sub splitProgramParamArray(ByVal arrName As byteType(), ByVal startIndex As Integer, ByVal lastIndex As Integer, _
                                       ByVal bytesLength As Integer)
        Dim i As Integer
        For i = 0 To lastIndex
            With arrName(i)
                programBuf(startIndex + i * 2) = .LowByte
                programBuf(startIndex + 1 + i * 2) = .HighByte
            End With
        Next
    End Sub
    ''' <summary>
    ''' Same as splitProgramParamArray, but writes into programBufFile.
    ''' </summary>
    Public Sub splitProgramParamArrayFile(ByVal arrName As byteType(), ByVal startIndex As Integer, ByVal lastIndex As Integer, _
                                      ByVal bytesLength As Integer)
        Dim i As Integer
        For i = 0 To lastIndex
            With arrName(i)
                programBufFile(startIndex + i * 2) = .LowByte
                programBufFile(startIndex + 1 + i * 2) = .HighByte
            End With
        Next
    End Sub
    ''' <summary>
    ''' Each entry takes 4 bytes: Resistor is the unsigned word at startIndex + 4i and Value the
    ''' word at startIndex + 4i + 2. For SENSOR1 from offset 320, entry 2 uses bytes 328 to 331.
    ''' </summary>
    Public Sub getProgramSensorArray(ByVal arrName As sensorType(), ByVal startIndex As Integer, ByVal lastIndex As Integer)
        Dim i As Integer
        For i = 0 To lastIndex
            With arrName(i)
                .Resistor = CWord(programBuf(startIndex + i * 4), programBuf(startIndex + i * 4 + 1))
                .Value = CWord(programBuf(startIndex + i * 4 + 2), programBuf(startIndex + i * 4 + 3))
            End With
        Next
    End Sub
    ''' <summary>
    ''' The Double fields are rounded to Integer when passed to loByte and hiByte, so fractions are
    ''' lost; the byte order mirrors getProgramSensorArray.
    ''' </summary>
    Public Sub splitProgramSensorArray(ByVal arrName As sensorType(), ByVal startIndex As Integer, ByVal lastIndex As Integer)
        Dim i As Integer
        For i = 0 To lastIndex
            With arrName(i)
                programBuf(startIndex + i * 4) = loByte(.Resistor)
                programBuf(startIndex + i * 4 + 1) = hiByte(.Resistor)
                programBuf(startIndex + i * 4 + 2) = loByte(.Value)
                programBuf(startIndex + i * 4 + 3) = hiByte(.Value)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Same as splitProgramSensorArray, but writes into programBufFile.
    ''' </summary>
    Public Sub splitProgramSensorArrayFile(ByVal arrName As sensorType(), ByVal startIndex As Integer, ByVal lastIndex As Integer)
        Dim i As Integer
        For i = 0 To lastIndex
            With arrName(i)
                programBufFile(startIndex + i * 4) = loByte(.Resistor)
                programBufFile(startIndex + i * 4 + 1) = hiByte(.Resistor)
                programBufFile(startIndex + i * 4 + 2) = loByte(.Value)
                programBufFile(startIndex + i * 4 + 3) = hiByte(.Value)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Sorts the caller's array in place. The inner loop compares j with j + 1, so a call for
    ''' first..last orders entries first to last + 1, and last + 1 must exist. The first pass sorts
    ''' ascending by Resistor. The second pass then pushes rows whose Resistor is 0 to the end while
    ''' keeping the order of the others: resistors 0, 0, 10, 20 become 10, 20, 0, 0.
    ''' </summary>
    Private Sub sortMyArray(ByVal sortarray As sensorType(), ByVal first As Integer, ByVal last As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim hold As sensorType
        For i = first To last
            For j = first To last
                If (sortarray(j).Resistor > sortarray(j + 1).Resistor) Then
                    hold.Resistor = sortarray(j).Resistor
                    hold.Value = sortarray(j).Value
                    sortarray(j).Resistor = sortarray(j + 1).Resistor
                    sortarray(j).Value = sortarray(j + 1).Value
                    sortarray(j + 1).Resistor = hold.Resistor
                    sortarray(j + 1).Value = hold.Value
                End If
            Next j
        Next i
        For i = first To last
            For j = first To last
                If (sortarray(j).Resistor = 0) Then
                    hold.Resistor = sortarray(j).Resistor
                    hold.Value = sortarray(j).Value
                    sortarray(j).Resistor = sortarray(j + 1).Resistor
                    sortarray(j).Value = sortarray(j + 1).Value
                    sortarray(j + 1).Resistor = hold.Resistor
                    sortarray(j + 1).Value = hold.Value
                End If
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Unpacks programBuf into the module's parameter fields; overWriteProgramMessage and
    ''' overWriteProgramMessageFile write them back with the same offsets.
    ''' </summary>
    Public Sub formatProgramMessage()
        Dim i As Integer
        For i = 0 To 23
            RELDEF(i) = programBuf(i)
        Next
        CURR_T = CWord(programBuf(24), programBuf(25))
        NO_MODIF.Value = CWord(programBuf(26), programBuf(27))
        getProgramParamArray(INDEF, 64, 7, 2)
        getProgramParamArray(GEN, 80, 12, 2)
        ' Derived from GEN, so it must follow the GEN read above. Neither overWrite routine writes
        ' currentLimit or IdleTimer back, so a change reaches the device only through GEN(5) or
        ' GEN(12).
        currentLimit = GEN(5).LowByte
        ' Integer / 2 gives a Double, which is rounded to even when stored in the Byte: a high
        ' byte of 7 gives 4 and 5 gives 2.
        IdleTimer = GEN(12).HighByte / 2
        getProgramParamArray(PASS, 128, 3, 2)
        getProgramParamArray(CON, 136, 18, 2)
        exerciserStart = programBuf(174)
        excersizerDuraiton = programBuf(175)
        ' Flag bits of byte 176: bits 1 and 0 give the period, bit 2 exerciserType, bit 3
        ' SMSenable, bit 4 exerciseOn, bit 5 modemCall, bit 6 warningOn and bit 7 InternalModem.
        ' Byte &H16 (00010110) gives period 2, type 1 and exerciseOn 1, with all other flags 0.
        progBuf176 = LongToBinary(programBuf(176), True)
        progBuf177 = LongToBinary(programBuf(177), True)
        ' The pattern "11" matches no branch and leaves exerciserPeriod at its previous value.
        If progBuf176.Substring(progBuf176.Length - 2, 2) = "10" Then
            exerciserPeriod = 2
        ElseIf progBuf176.Substring(progBuf176.Length - 2, 2) = "01" Then
            exerciserPeriod = 1
        ElseIf progBuf176.Substring(progBuf176.Length - 2, 2) = "00" Then
            exerciserPeriod = 0
        End If
        ' Each one-character "0" or "1" converts to the Byte flag through Option Strict Off.
        exerciserType = progBuf176.Substring(progBuf176.Length - 3, 1)
        SMSenable = progBuf176.Substring(progBuf176.Length - 4, 1)
        exerciseOn = progBuf176.Substring(progBuf176.Length - 5, 1)
        modemCall = progBuf176.Substring(progBuf176.Length - 6, 1)
        warningOn = progBuf176.Substring(progBuf176.Length - 7, 1)
        InternalModem = progBuf176.Substring(progBuf176.Length - 8, 1)
        ' Byte 177: bit 0 is externalDC, bit 1 j1939enable, bit 2 secLangEnable, bit 3
        ' parWithMains, bit 4 psiOilPressure and bit 5 Ftemp; bits 6 and 7 are not read.
        externalDC = progBuf177.Substring(progBuf177.Length - 1, 1)
        externalDClowLimitLowByte = programBuf(178)
        externalDClowLimitHighByte = programBuf(179)
        externalDChighLimitLowByte = programBuf(180)
        externalDChighLimitHighByte = programBuf(181)
        j1939enable = progBuf177.Substring(progBuf177.Length - 2, 1)
        secLangEnable = progBuf177.Substring(progBuf177.Length - 3, 1)
        parWithMains = progBuf177.Substring(progBuf177.Length - 4, 1)
        psiOilPressure = progBuf177.Substring(progBuf177.Length - 5, 1)
        Ftemp = progBuf177.Substring(progBuf177.Length - 6, 1)
        j1939brand = programBuf(182)
        j1939model = programBuf(183)
        modbusAddress = programBuf(184)
        maxRunTime = programBuf(185)
        gasDelay = programBuf(186)
        voltageTransforRatio = programBuf(187)
        ' Twenty characters from bytes 192 to 211, each converted with Chr, with any padding kept.
        SITE_ID = Chr(programBuf(192)) & Chr(programBuf(193)) & Chr(programBuf(194)) & Chr(programBuf(195)) & _
                  Chr(programBuf(196)) & Chr(programBuf(197)) & Chr(programBuf(198)) & Chr(programBuf(199)) & _
                  Chr(programBuf(200)) & Chr(programBuf(201)) & Chr(programBuf(202)) & Chr(programBuf(203)) & _
                  Chr(programBuf(204)) & Chr(programBuf(205)) & Chr(programBuf(206)) & Chr(programBuf(207)) & _
                  Chr(programBuf(208)) & Chr(programBuf(209)) & Chr(programBuf(210)) & Chr(programBuf(211))
        OPMOD_00.LowByte = programBuf(212)
        OPMOD_00.HighByte = programBuf(213)
        OP_MODE.LowByte = programBuf(214)
        OP_MODE.HighByte = programBuf(215)
        FRQ_LIM.LowByte = programBuf(216)
        FRQ_LIM.HighByte = programBuf(217)
        SYN_LIM.LowByte = programBuf(218)
        SYN_LIM.HighByte = programBuf(219)
        FRQ_STR.LowByte = programBuf(220)
        FRQ_STR.HighByte = programBuf(221)
        FRQ_GAIN.LowByte = programBuf(222)
        FRQ_GAIN.HighByte = programBuf(223)
        KW_RAMP.LowByte = programBuf(224)
        KW_RAMP.HighByte = programBuf(225)
        KW_GAIN.LowByte = programBuf(226)
        KW_GAIN.HighByte = programBuf(227)
        SOFT_TMR.LowByte = programBuf(228)
        SOFT_TMR.HighByte = programBuf(229)
        PAR_TIM.LowByte = programBuf(230)
        PAR_TIM.HighByte = programBuf(231)
        REVERSE.LowByte = programBuf(232)
        REVERSE.HighByte = programBuf(233)
        VECTOR.LowByte = programBuf(234)
        VECTOR.HighByte = programBuf(235)
        MAINS_POW.LowByte = programBuf(236)
        MAINS_POW.HighByte = programBuf(237)
        ENG_START.LowByte = programBuf(238)
        ENG_START.HighByte = programBuf(239)
        ENG_STOP.LowByte = programBuf(240)
        ENG_STOP.HighByte = programBuf(241)
        DUAL_START.LowByte = programBuf(242)
        DUAL_START.HighByte = programBuf(243)
        DUAL_STOP.LowByte = programBuf(244)
        DUAL_STOP.HighByte = programBuf(245)
        FRQ_GAIN_2.LowByte = programBuf(246)
        FRQ_GAIN_2.HighByte = programBuf(247)
        OutputPower = programBuf(248)
        OutputPowerFactor = programBuf(249)
        ' Sixteen bytes per number, at 256 and 272. Each byte other than 255 is appended as its
        ' decimal value, so byte 7 adds "7" and byte 12 would add "12". Bytes of 255 are skipped
        ' wherever they appear.
        TELNO1 = ""
        TELNO2 = ""
        For i = 0 To 15
            If programBuf(i + 256) <> 255 Then
                TELNO1 = TELNO1 & programBuf(i + 256)
            End If
            If programBuf(i + 272) <> 255 Then
                TELNO2 = TELNO2 & programBuf(i + 272)
            End If
        Next
        ' The sensor tables are read last, 17 entries each (indexes 0 to 16) from offsets 320 and
        ' 384.
        getProgramParamArray(WORKOUT, 288, 31, 2)
        getProgramSensorArray(SENSOR1, 320, 16)
        getProgramSensorArray(SENSOR2, 384, 16)
    End Sub

    ''' <summary>
    ''' Packs the parameter fields back into programBuf with the offsets formatProgramMessage reads;
    ''' bytes it does not assign keep their current content. It always returns Nothing. It also
    ''' reorders SENSOR1 and SENSOR2 in memory before writing them.
    ''' </summary>
    Public Function overWriteProgramMessage() As String
        Dim exerciserPeriodStr As String
        Dim exerciserTypeStr As String
        Dim smsEnableStr As String
        Dim exerciseOnStr As String
        Dim modemCallStr As String
        Dim warningOnStr As String
        Dim internalModemCallStr As String
        Dim externalDCStr As String
        Dim ftempStr As String
        Dim j1939enableStr As String
        Dim parWithMainsStr As String
        Dim psiOilPressureStr As String
        Dim secLangEnableStr As String

        overWriteProgramMessage = Nothing

        Dim i As Integer
        For i = 0 To 23
            programBuf(i) = RELDEF(i)
        Next

        programBuf(24) = loByte(CURR_T)
        programBuf(25) = hiByte(CURR_T)

        splitProgramParamArray(INDEF, 64, 7, 2)
        splitProgramParamArray(GEN, 80, 12, 2)
        splitProgramParamArray(PASS, 128, 3, 2)
        splitProgramParamArray(CON, 136, 18, 2)

        programBuf(174) = exerciserStart
        programBuf(175) = excersizerDuraiton

        ' Periods 0, 1 and 2 are padded to two digits; any other value keeps cBIN's form, so 3
        ' gives "11".
        exerciserPeriodStr = cBIN(exerciserPeriod)
        If exerciserPeriod = 1 Then
            exerciserPeriodStr = "01"
        ElseIf exerciserPeriod = 0 Then
            exerciserPeriodStr = "00"
        ElseIf exerciserPeriod = 2 Then
            exerciserPeriodStr = "10"
        End If
        ' Each flag must be 0 or 1 so that cBIN gives one digit; a larger flag adds digits and
        ' shifts every bit to its right.
        exerciserTypeStr = cBIN(exerciserType)
        smsEnableStr = cBIN(SMSenable)
        exerciseOnStr = cBIN(exerciseOn)
        modemCallStr = cBIN(modemCall)
        warningOnStr = cBIN(warningOn)
        internalModemCallStr = cBIN(InternalModem)
        externalDCStr = cBIN(externalDC)
        j1939enableStr = cBIN(j1939enable)
        secLangEnableStr = cBIN(secLangEnable)
        parWithMainsStr = cBIN(parWithMains)
        psiOilPressureStr = cBIN(psiOilPressure)
        ftempStr = cBIN(Ftemp)
        ' Concatenated from bit 7 down to bit 0, mirroring formatProgramMessage. InternalModem 0,
        ' warningOn 0, modemCall 0, exerciseOn 1, SMSenable 0, type 1 and period 2 give
        ' "00010110", which is 22 (&H16). A result above 255 throws when stored into the Byte
        ' array.
        programBuf(176) = System.Convert.ToInt16(internalModemCallStr & warningOnStr & modemCallStr & exerciseOnStr & _
                                                 smsEnableStr & exerciserTypeStr & exerciserPeriodStr, 2)
        ' The leading "00" makes bits 7 and 6 of byte 177 always zero, whatever was read.
        programBuf(177) = System.Convert.ToInt16("00" & ftempStr & psiOilPressureStr & parWithMainsStr & _
                                                 secLangEnableStr & j1939enableStr & externalDCStr, 2)

        programBuf(178) = externalDClowLimitLowByte
        programBuf(179) = externalDClowLimitHighByte
        programBuf(180) = externalDChighLimitLowByte
        programBuf(181) = externalDChighLimitHighByte
        programBuf(182) = j1939brand
        programBuf(183) = j1939model
        programBuf(184) = modbusAddress
        programBuf(185) = maxRunTime
        programBuf(186) = gasDelay
        programBuf(187) = voltageTransforRatio

        ' Writes 21 bytes, 192 to 212: SITE_ID characters first, then spaces. Characters beyond
        ' the 21st are dropped. Byte 212 is then replaced by OPMOD_00.LowByte on the next line, so
        ' that assignment must stay after this loop.
        For i = 0 To 20
            If i < SITE_ID.Length Then
                programBuf(192 + i) = Asc(SITE_ID.Substring(i, 1))
            Else
                programBuf(192 + i) = Asc(" ")
            End If
        Next
        programBuf(212) = OPMOD_00.LowByte
        programBuf(213) = OPMOD_00.HighByte
        programBuf(214) = OP_MODE.LowByte
        programBuf(215) = OP_MODE.HighByte
        programBuf(216) = FRQ_LIM.LowByte
        programBuf(217) = FRQ_LIM.HighByte
        programBuf(218) = SYN_LIM.LowByte
        programBuf(219) = SYN_LIM.HighByte
        programBuf(220) = FRQ_STR.LowByte
        programBuf(221) = FRQ_STR.HighByte
        programBuf(222) = FRQ_GAIN.LowByte
        programBuf(223) = FRQ_GAIN.HighByte
        programBuf(224) = KW_RAMP.LowByte
        programBuf(225) = KW_RAMP.HighByte
        programBuf(226) = KW_GAIN.LowByte
        programBuf(227) = KW_GAIN.HighByte
        programBuf(228) = SOFT_TMR.LowByte
        programBuf(229) = SOFT_TMR.HighByte
        programBuf(230) = PAR_TIM.LowByte
        programBuf(231) = PAR_TIM.HighByte
        programBuf(232) = REVERSE.LowByte
        programBuf(233) = REVERSE.HighByte
        programBuf(234) = VECTOR.LowByte
        programBuf(235) = VECTOR.HighByte
        programBuf(236) = MAINS_POW.LowByte
        programBuf(237) = MAINS_POW.HighByte
        programBuf(238) = ENG_START.LowByte
        programBuf(239) = ENG_START.HighByte
        programBuf(240) = ENG_STOP.LowByte
        programBuf(241) = ENG_STOP.HighByte
        programBuf(242) = DUAL_START.LowByte
        programBuf(243) = DUAL_START.HighByte
        programBuf(244) = DUAL_STOP.LowByte
        programBuf(245) = DUAL_STOP.HighByte
        programBuf(246) = FRQ_GAIN_2.LowByte
        programBuf(247) = FRQ_GAIN_2.HighByte
        programBuf(248) = OutputPower
        programBuf(249) = OutputPowerFactor

        ' An empty number or "0" fills all 16 bytes with 255. Otherwise each digit character
        ' becomes one byte of that value, and positions past the end get 255: "123" gives 1, 2, 3
        ' and then thirteen 255s. A non-digit character makes CByte throw, and characters past the
        ' 16th are dropped.
        For i = 0 To 15
            If TELNO1 = "" Or TELNO1 = "0" Then
                programBuf(256 + i) = 255
            ElseIf i < TELNO1.Length Then
                programBuf(256 + i) = CByte(TELNO1.Substring(i, 1))
            Else
                programBuf(256 + i) = 255
            End If
        Next

        For i = 0 To 15
            If TELNO2 = "" Or TELNO2 = "0" Then
                programBuf(272 + i) = 255
            ElseIf i < TELNO2.Length Then
                programBuf(272 + i) = CByte(TELNO2.Substring(i, 1))
            Else
                programBuf(272 + i) = 255
            End If
        Next

        ' WORKOUT is written before the sensor tables, from offset 288.
        splitProgramParamArray(WORKOUT, 288, 31, 2)

        ' The sorts change SENSOR1 and SENSOR2 themselves, so the in-memory tables stay sorted
        ' after saving. Entries 0 to 7 and 8 to 15 are sorted separately, and entry 16 is written
        ' unsorted.
        sortMyArray(SENSOR1, 0, 6)
        sortMyArray(SENSOR1, 8, 14)
        splitProgramSensorArray(SENSOR1, 320, 16)
        sortMyArray(SENSOR2, 0, 6)
        sortMyArray(SENSOR2, 8, 14)
        splitProgramSensorArray(SENSOR2, 384, 16)


    End Function

    ''' <summary>
    ''' Decodes eepromBuf into the counter fields, DATETIM, LAST_JR and JOURNALS, and always returns
    ''' an empty string. checkAlarmType needs alarmDefinitions, indefDefinitions,
    ''' internalAlarmDefinitions and INDEF filled first; otherwise its catch path leaves the type
    ''' empty.
    ''' </summary>
    Public Function formatEEPROMMessage() As String
        Dim result As String = ""
        ' The first three counters are divided by 100, so a raw value of 12345 becomes 123.45; the
        ' others keep their raw totals.
        RUNCNT = formatSixByteData(eepromBuf(0), eepromBuf(1), eepromBuf(2), eepromBuf(3), eepromBuf(4), eepromBuf(5)) / 100
        SERCNT_R = formatSixByteData(eepromBuf(6), eepromBuf(7), eepromBuf(8), eepromBuf(9), eepromBuf(10), eepromBuf(11)) / 100
        SERCNT_D = formatSixByteData(eepromBuf(12), eepromBuf(13), eepromBuf(14), eepromBuf(15), eepromBuf(16), eepromBuf(17)) / 100
        TOTAL_KW = formatSixByteData(eepromBuf(18), eepromBuf(19), eepromBuf(20), eepromBuf(21), eepromBuf(22), eepromBuf(23))
        TOTAL_KVA = formatSixByteData(eepromBuf(24), eepromBuf(25), eepromBuf(26), eepromBuf(27), eepromBuf(28), eepromBuf(29))
        TOTAL_KVAR = formatSixByteData(eepromBuf(30), eepromBuf(31), eepromBuf(32), eepromBuf(33), eepromBuf(34), eepromBuf(35))
        ENG_CRANK = formatSixByteData(eepromBuf(36), eepromBuf(37), eepromBuf(38), eepromBuf(39), eepromBuf(40), eepromBuf(41))
        GEN_RUN = formatSixByteData(eepromBuf(42), eepromBuf(43), eepromBuf(44), eepromBuf(45), eepromBuf(46), eepromBuf(47))
        GEN_LOAD = formatSixByteData(eepromBuf(48), eepromBuf(49), eepromBuf(50), eepromBuf(51), eepromBuf(52), eepromBuf(53))
        Dim i As Integer
        Dim firstByte As String, secondByte As String
        Dim baseIndex As Integer
        Dim journal As Alarm
        ' Day from byte 56, month from byte 55, and years after 2000 from byte 54, joined with
        ' dots and not zero-padded.
        DATETIM = eepromBuf(56) & "." & eepromBuf(55) & "." & (2000 + eepromBuf(54))
        LAST_JR = CWord(eepromBuf(94), eepromBuf(95))
        ' Each 5-byte record stores two little-endian words plus an alarm code. Bytes +3 and +2
        ' hold year (7 bits), month (4 bits) and day (5 bits). Bytes +1 and +0 hold hour (5 bits),
        ' minute (6 bits) and seconds divided by 2 (5 bits). Byte +4 is the alarm code. Example:
        ' +1 = &H5A (01011010) and +0 = &H6F (01101111) give hour 11, minute 19 and second 15 * 2
        ' = 30.
        For i = 0 To 31
            baseIndex = 96
            firstByte = make8BitString(eepromBuf(baseIndex + 3 + i * 5))
            journal.Year = System.Convert.ToInt32(firstByte.Substring(0, 7), 2)
            secondByte = make8BitString(eepromBuf(baseIndex + 2 + i * 5))
            journal.Month = System.Convert.ToInt32(firstByte.Substring(7, 1) & secondByte.Substring(0, 3), 2)
            journal.Day = System.Convert.ToInt32(secondByte.Substring(3, 5), 2)
            firstByte = make8BitString(eepromBuf(baseIndex + 1 + i * 5))
            journal.Hour = System.Convert.ToInt32(firstByte.Substring(0, 5), 2)
            secondByte = make8BitString(eepromBuf(baseIndex + i * 5))
            journal.Minute = System.Convert.ToInt32(firstByte.Substring(5, 3) & secondByte.Substring(0, 3), 2)
            journal.Second = System.Convert.ToInt32(secondByte.Substring(3, 5), 2) * 2
            ' type and definition are passed by reference, so checkAlarmType writes straight into
            ' the reused journal structure before it is copied into JOURNALS(i).
            checkAlarmType(eepromBuf(baseIndex + 4 + i * 5), journal.Type, journal.Definition)
            JOURNALS(i) = journal
            ' Numbers were stored as text. A one-digit year gets "200" in front, and month, day,
            ' hour and second get a leading zero when they have a single digit.
            If JOURNALS(i).Year.Length = 1 Then
                JOURNALS(i).Year = "200" & JOURNALS(i).Year
            End If
            If JOURNALS(i).Month.Length = 1 Then
                JOURNALS(i).Month = "0" & JOURNALS(i).Month
            End If
            If JOURNALS(i).Day.Length = 1 Then
                JOURNALS(i).Day = "0" & JOURNALS(i).Day
            End If
            If JOURNALS(i).Hour.Length = 1 Then
                JOURNALS(i).Hour = "0" & JOURNALS(i).Hour
            End If
            If JOURNALS(i).Second.Length = 1 Then
                JOURNALS(i).Second = "0" & JOURNALS(i).Second
            End If
            ' Debug.Write runs only in debug builds and prints one line per record.
            Debug.Write(i & vbTab & JOURNALS(i).Year & "." & JOURNALS(i).Month & ":" & JOURNALS(i).Day & " " & _
                        JOURNALS(i).Hour & ":" & JOURNALS(i).Minute & "." & JOURNALS(i).Second & vbTab & _
                        JOURNALS(i).Type & ":" & JOURNALS(i).Definition & vbCrLf)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Same packing as overWriteProgramMessage, but into programBufFile through the File variants
    ''' of the split helpers, leaving programBuf untouched; it always returns Nothing. It also sorts
    ''' SENSOR1 and SENSOR2 in place, so the two routines must be changed together.
    ''' </summary>
    Public Function overWriteProgramMessageFile() As String
        Dim exerciserPeriodStr As String
        Dim exerciserTypeStr As String
        Dim smsEnableStr As String
        Dim exerciseOnStr As String
        Dim modemCallStr As String
        Dim warningOnStr As String
        Dim internalModemCallStr As String
        Dim externalDCStr As String
        Dim ftempStr As String
        Dim j1939enableStr As String
        Dim parWithMainsStr As String
        Dim psiOilPressureStr As String
        Dim secLangEnableStr As String

        overWriteProgramMessageFile = Nothing

        Dim i As Integer
        For i = 0 To 23
            programBufFile(i) = RELDEF(i)
        Next

        programBufFile(24) = loByte(CURR_T)
        programBufFile(25) = hiByte(CURR_T)

        splitProgramParamArrayFile(INDEF, 64, 7, 2)
        splitProgramParamArrayFile(GEN, 80, 12, 2)
        splitProgramParamArrayFile(PASS, 128, 3, 2)
        splitProgramParamArrayFile(CON, 136, 18, 2)

        programBufFile(174) = exerciserStart
        programBufFile(175) = excersizerDuraiton

        exerciserPeriodStr = cBIN(exerciserPeriod)
        If exerciserPeriod = 1 Then
            exerciserPeriodStr = "01"
        ElseIf exerciserPeriod = 0 Then
            exerciserPeriodStr = "00"
        ElseIf exerciserPeriod = 2 Then
            exerciserPeriodStr = "10"
        End If
        exerciserTypeStr = cBIN(exerciserType)
        smsEnableStr = cBIN(SMSenable)
        exerciseOnStr = cBIN(exerciseOn)
        modemCallStr = cBIN(modemCall)
        warningOnStr = cBIN(warningOn)
        internalModemCallStr = cBIN(InternalModem)
        externalDCStr = cBIN(externalDC)
        j1939enableStr = cBIN(j1939enable)
        secLangEnableStr = cBIN(secLangEnable)
        parWithMainsStr = cBIN(parWithMains)
        psiOilPressureStr = cBIN(psiOilPressure)
        ftempStr = cBIN(Ftemp)
        programBufFile(176) = System.Convert.ToInt16(internalModemCallStr & warningOnStr & modemCallStr & exerciseOnStr & _
                                                     smsEnableStr & exerciserTypeStr & exerciserPeriodStr, 2)
        programBufFile(177) = System.Convert.ToInt16("00" & ftempStr & psiOilPressureStr & parWithMainsStr & _
                                                     secLangEnableStr & j1939enableStr & externalDCStr, 2)

        programBufFile(178) = externalDClowLimitLowByte
        programBufFile(179) = externalDClowLimitHighByte
        programBufFile(180) = externalDChighLimitLowByte
        programBufFile(181) = externalDChighLimitHighByte
        programBufFile(182) = j1939brand
        programBufFile(183) = j1939model
        programBufFile(184) = modbusAddress
        programBufFile(185) = maxRunTime
        programBufFile(186) = gasDelay
        programBufFile(187) = voltageTransforRatio

        For i = 0 To 20
            If i < SITE_ID.Length Then
                programBufFile(192 + i) = Asc(SITE_ID.Substring(i, 1))
            Else
                programBufFile(192 + i) = Asc(" ")
            End If
        Next
        programBufFile(212) = OPMOD_00.LowByte
        programBufFile(213) = OPMOD_00.HighByte
        programBufFile(214) = OP_MODE.LowByte
        programBufFile(215) = OP_MODE.HighByte
        programBufFile(216) = FRQ_LIM.LowByte
        programBufFile(217) = FRQ_LIM.HighByte
        programBufFile(218) = SYN_LIM.LowByte
        programBufFile(219) = SYN_LIM.HighByte
        programBufFile(220) = FRQ_STR.LowByte
        programBufFile(221) = FRQ_STR.HighByte
        programBufFile(222) = FRQ_GAIN.LowByte
        programBufFile(223) = FRQ_GAIN.HighByte
        programBufFile(224) = KW_RAMP.LowByte
        programBufFile(225) = KW_RAMP.HighByte
        programBufFile(226) = KW_GAIN.LowByte
        programBufFile(227) = KW_GAIN.HighByte
        programBufFile(228) = SOFT_TMR.LowByte
        programBufFile(229) = SOFT_TMR.HighByte
        programBufFile(230) = PAR_TIM.LowByte
        programBufFile(231) = PAR_TIM.HighByte
        programBufFile(232) = REVERSE.LowByte
        programBufFile(233) = REVERSE.HighByte
        programBufFile(234) = VECTOR.LowByte
        programBufFile(235) = VECTOR.HighByte
        programBufFile(236) = MAINS_POW.LowByte
        programBufFile(237) = MAINS_POW.HighByte
        programBufFile(238) = ENG_START.LowByte
        programBufFile(239) = ENG_START.HighByte
        programBufFile(240) = ENG_STOP.LowByte
        programBufFile(241) = ENG_STOP.HighByte
        programBufFile(242) = DUAL_START.LowByte
        programBufFile(243) = DUAL_START.HighByte
        programBufFile(244) = DUAL_STOP.LowByte
        programBufFile(245) = DUAL_STOP.HighByte
        programBufFile(246) = FRQ_GAIN_2.LowByte
        programBufFile(247) = FRQ_GAIN_2.HighByte
        programBufFile(248) = OutputPower
        programBufFile(249) = OutputPowerFactor

        For i = 0 To 15
            If TELNO1 = "" Or TELNO1 = "0" Then
                programBufFile(256 + i) = 255
            ElseIf i < TELNO1.Length Then
                programBufFile(256 + i) = CByte(TELNO1.Substring(i, 1))
            Else
                programBufFile(256 + i) = 255
            End If
        Next

        For i = 0 To 15
            If TELNO2 = "" Or TELNO2 = "0" Then
                programBufFile(272 + i) = 255
            ElseIf i < TELNO2.Length Then
                programBufFile(272 + i) = CByte(TELNO2.Substring(i, 1))
            Else
                programBufFile(272 + i) = 255
            End If
        Next

        splitProgramParamArrayFile(WORKOUT, 288, 31, 2)

        sortMyArray(SENSOR1, 0, 6)
        sortMyArray(SENSOR1, 8, 14)
        splitProgramSensorArrayFile(SENSOR1, 320, 16)
        sortMyArray(SENSOR2, 0, 6)
        sortMyArray(SENSOR2, 8, 14)
        splitProgramSensorArrayFile(SENSOR2, 384, 16)

    End Function

    ''' <summary>
    ''' Splits a code into a group (code \ 32) that indexes alarmDefinitions for the type, and a
    ''' position within the group (code Mod 32). Positions 0 to 7 look up indefDefinitions through
    ''' INDEF(code Mod 8).LowByte; positions 8 to 31 read internalAlarmDefinitions(code - (group +
    ''' 1) * 8). Code 43 gives group 1 and index 27; code 35 uses INDEF(3).
    ''' </summary>
    Public Sub checkAlarmType(ByVal alarm As Integer, ByRef type As String, ByRef definition As String)
        Dim alarmIndex As Integer
        Dim alarmInGroup As Integer
        Try
            alarmIndex = alarm \ 32
            type = alarmDefinitions(alarmIndex)
            alarmInGroup = alarm Mod 32
            If alarmInGroup < 8 Then
                definition = indefDefinitions(INDEF(alarm Mod 8).LowByte)
            Else
                definition = internalAlarmDefinitions(alarm - ((alarmIndex + 1) * 8))
            End If
        Catch
            ' Reached only when a lookup above throws, for example on a missing index or an
            ' unloaded array. Codes 253, 254 and 255 then get fixed texts in Turkish or English
            ' depending on language, any other code keeps the definition the caller passed in, and
            ' the type is always set to "".
            If language = "tr" Then
                If alarm = 253 Then
                    definition = "Jeneratör Yükte"
                End If

                If alarm = 254 Then
                    definition = "Jeneratör Çalýþmýyor"
                End If

                If alarm = 255 Then
                    definition = "-"
                End If
            Else
                If alarm = 253 Then
                    definition = "GENSET ON LOAD"
                End If

                If alarm = 254 Then
                    definition = "GENSET OFF LOAD"
                End If

                If alarm = 255 Then
                    definition = "NULL"
                End If
            End If
            type = ""
        End Try
    End Sub

    ''' <summary>
    ''' Walks the element tree depth-first and joins parts with "|". Each attribute gives
    ''' "elementName attributeName", and an element whose only child is text gives its own name;
    ''' otherwise its element children are visited in order. &lt;a
    ''' x="1"&gt;&lt;b&gt;2&lt;/b&gt;&lt;/a&gt; gives "a x|b". The leading "|" is removed at each
    ''' level.
    ''' </summary>
    Public Function GetAttributesAndNames(ByVal xml_node As XmlNode) As String
        Dim result As String = ""
        Dim attr As XmlAttribute
        Dim child As XmlNode

        For Each attr In xml_node.Attributes
            result = result & "|" & xml_node.Name & " " & attr.Name
        Next attr

        If xml_node.ChildNodes.Count = 1 AndAlso xml_node.FirstChild.NodeType = XmlNodeType.Text Then
            result = result & "|" & xml_node.Name
        Else
            For Each child In xml_node.ChildNodes
                If child.NodeType = XmlNodeType.Element Then
                    result = result & "|" & GetAttributesAndNames(child)
                End If
            Next child
        End If

        If Len(result) > 0 Then
            result = result.Substring(1)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same walk as GetAttributesAndNames, but emitting attribute values and text, so &lt;a
    ''' x="1"&gt;&lt;b&gt;2&lt;/b&gt;&lt;/a&gt; gives "1|2". The parts line up by position with the
    ''' names, but a value that itself contains "|" adds an extra part and breaks that alignment.
    ''' </summary>
    Public Function GetAttributeAndNameValues(ByVal xml_node As XmlNode) As String
        Dim result As String = ""
        Dim attr As XmlAttribute
        Dim child As XmlNode

        For Each attr In xml_node.Attributes
            result = result & "|" & attr.Value
        Next attr

        If xml_node.ChildNodes.Count = 1 AndAlso xml_node.FirstChild.NodeType = XmlNodeType.Text Then
            result = result & "|" & xml_node.FirstChild.InnerText
        Else
            For Each child In xml_node.ChildNodes
                If child.NodeType = XmlNodeType.Element Then
                    result = result & "|" & GetAttributeAndNameValues(child)
                End If
            Next child
        End If

        If Len(result) > 0 Then
            result = result.Substring(1)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Twelve Replace calls, each turning one listed accented capital or small letter into a plain
    ''' ASCII letter; all other characters pass through unchanged.
    ''' </summary>
    Public Function ReplaceTR(ByVal strText As String) As String
        Dim result As String = Replace(strText, "Ý", "I")
        result = Replace(result, "Ö", "O")
        result = Replace(result, "Ü", "U")
        result = Replace(result, "Þ", "S")
        result = Replace(result, "Ð", "G")
        result = Replace(result, "Ç", "C")
        result = Replace(result, "ý", "i")
        result = Replace(result, "ö", "o")
        result = Replace(result, "ü", "u")
        result = Replace(result, "þ", "s")
        result = Replace(result, "ð", "g")
        result = Replace(result, "ç", "c")
        Return result
    End Function

    ''' <summary>
    ''' Sends flashCommand through the current mainForm as a memory-write message; any exception is
    ''' shown in a message box and not rethrown.
    ''' </summary>
    Public Sub updateStatus(ByVal flashCommand As String)
        Try
            mainForm.SendMessage(frmMain.messageTypes.message_memory_write, flashCommand)
        Catch ex As Exception
            MsgBox("Sorun Update Status'te" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every field is text, filled by formatEEPROMMessage from one journal record.
    ''' </summary>
    Public Structure Alarm
        Public Year As String
        Public Month As String
        Public Day As String
        Public Hour As String
        Public Minute As String
        Public Second As String
        Public Type As String
        Public Definition As String
    End Structure

    ''' <summary>
    ''' LowByte and HighByte must stay within 0 to 255 because the split routines store them into
    ''' Byte arrays. Value is the unsigned word set only by getProgramParamArray and is never
    ''' written back.
    ''' </summary>
    Public Structure byteType
        Public LowByte As Integer
        Public HighByte As Integer
        Public BytesLength As Integer
        Public Value As Integer
    End Structure

    ''' <summary>
    ''' One row of a sensor table; Resistor is the sort key in sortMyArray, and 0 marks a row that
    ''' sorting moves to the end.
    ''' </summary>
    Public Structure sensorType
        Public Resistor As Double
        Public Value As Double
    End Structure
    ''' <summary>
    ''' Shows the live values on the gauges of the given gauge form. Each gauge's value is read from
    ''' the module variable that gaugeVariables names and kept in gaugeValues; type 5 takes it
    ''' through setValue, the others through setNeedleValue. Gauges not on the form are skipped.
    ''' </summary>
    Public Sub updateGaugeValues(ByVal gaugeForm As Form)
        ' Option Strict Off converts the Form implicitly, so a form that is not a frmShowGauges
        ' throws InvalidCastException here.
        Dim frmGauges As frmShowGauges = gaugeForm
        Dim gauge As Object
        For Each gaugeName As Object In gaugeNames.Keys
            ' The value is read and stored even when the gauge is not on the form. If the named
            ' field does not exist, liveValueField returns Nothing and this line throws
            ' NullReferenceException.
            gaugeValues(gaugeName) = liveValueField(gaugeName).GetValue(Nothing)
            gauge = GetControl(gaugeForm, gaugeName)
            If gauge Is Nothing Then
            ElseIf gaugeControls(gaugeName) = 5 Then
                ' Both calls are late-bound on Object, so the gauge control must expose setValue
                ' (which receives a Double) or setNeedleValue (which receives the stored value as
                ' is).
                gauge.setValue(CDbl(gaugeValues(gaugeName)))
            Else
                gauge.setNeedleValue(gaugeValues(gaugeName))
            End If
        Next
        frmGauges.ctlDigitalClock.setTime(deviceHour, deviceMinute, deviceSecond)
        frmGauges.ctlDigitalDate.setDate(deviceDate, deviceMonth, deviceYear)
        frmGauges.CtlStatus2.setStatus(status, led1, led2)
        frmGauges.txtAlarms.Text = Replace(alarmString, ",", vbCrLf)
        ' Hidden on every call, so the gauges are uncovered once the first set of values has been
        ' shown.
        frmGauges.picCurtain.Visible = False
    End Sub

    ''' <summary>
    ''' The module variable that gaugeVariables names for a gauge, where its live value is read
    ''' (Nothing when there is no such variable).
    ''' </summary>
    Public Function liveValueField(ByVal gaugeName As Object) As Reflection.FieldInfo
        ' GetField without binding flags finds only public fields and matches names
        ' case-sensitively, so a private field or a name with different casing yields Nothing.
        ' Reading a key missing from the Scripting.Dictionary adds that key with an empty value.
        Return GetType(modFunctions).GetField(CStr(gaugeVariables(gaugeName)))
    End Function

End Module
