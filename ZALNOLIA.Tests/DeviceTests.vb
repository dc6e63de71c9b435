Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection

' Test classes that build frmMain must not run side by side: Mono's printer list (frmMain's PrintDocument) is not
' thread-safe.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Device frames go in as the serial read handler puts them (into inbuf at inwpt) and are taken out by the
''' receive timer's handler, tmrRecieveData_Elapsed, as the running program does.
''' </summary>
Public Class DeviceTests
    Private Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        ' The program's folder has reports/, where init creates report.txt before it loads its texts (LocRM).
        Directory.CreateDirectory("reports")
    End Sub

    ''' <summary>A frame from the device (LEN 66, the data from lead, then zeros).</summary>
    Friend Shared Function Frame(ByVal code As Byte, ByVal ParamArray lead() As Byte) As Byte()
        Dim f As New List(Of Byte)({&HAA, 66, &HFD, 1, code})
        f.AddRange(lead)
        f.AddRange(New Byte(65 - lead.Length) {})
        f.Add(CByte(f.Sum(Function(b) CInt(b)) Mod 256))
        Return f.ToArray()
    End Function

    Private Shared Sub Receive(ByVal form As ZALNOLIA.frmMain, ByVal bytes As IEnumerable(Of Byte))
        Dim t As Type = GetType(ZALNOLIA.frmMain)
        Dim inbuf() As Byte = t.GetField("inbuf", flags).GetValue(form)
        Dim inwpt As Integer = t.GetField("inwpt", flags).GetValue(form)
        For Each b In bytes
            inbuf(inwpt) = b
            inwpt = (inwpt + 1) Mod inbuf.Length
        Next
        t.GetField("inwpt", flags).SetValue(form, inwpt)
        t.GetMethod("tmrRecieveData_Elapsed", flags).Invoke(form, {Nothing, Nothing})
    End Sub

    <Fact>
    Public Sub LocalConnectionTurnsDeviceFramesIntoLiveValues()
        Using form As New ZALNOLIA.frmMain
            form.Show()
            form.btnModem.Checked = True
            Assert.True(ZALNOLIA.modFunctions.frmMainModem AndAlso form.grpModem.Enabled)
            form.btnLocal.Checked = True
            Assert.True(ZALNOLIA.modFunctions.frmMainLocal AndAlso Not form.grpModem.Enabled)

            ' The poll's reply (part 17: inputs 1 and 2 show alarm texts 2 and 3), then the four live frames.
            form.partNo = 17
            Dim basic(60), power(35), mains(18) As Byte
            basic(0) = 230
            basic(18) = &HF4
            basic(19) = 1
            basic(28) = &HF6
            basic(29) = &HFF
            basic(40) = &H40
            basic(41) = 2
            basic(52) = 1
            power(32) = &H39
            power(33) = &H30
            mains(18) = 92
            Dim stream As New List(Of Byte)(Frame(ZALNOLIA.frmMain.messageTypes.message_memory_read_data, 17, 0, 2, 0, 3))
            stream.AddRange(Frame(ZALNOLIA.frmMain.messageTypes.message_genset_basic_parameters, basic))
            stream.AddRange(Frame(ZALNOLIA.frmMain.messageTypes.message_mains_basic_parameters, 231, 0))
            stream.AddRange(Frame(ZALNOLIA.frmMain.messageTypes.message_genset_power_parameters, power))
            stream.AddRange(Frame(ZALNOLIA.frmMain.messageTypes.message_mains_power_parameters, mains))
            Receive(form, stream)

            Assert.Equal(3, ZALNOLIA.modFunctions.programBuf(66))
            Assert.Equal(230.0, ZALNOLIA.modFunctions.generatorVoltagePhaseU)
            Assert.Equal(50.0, ZALNOLIA.modFunctions.generatorFrequency)
            Assert.Equal(-10.0, ZALNOLIA.modFunctions.waterTemperature)
            Assert.Equal(CByte(&H40), ZALNOLIA.modFunctions.status)
            Assert.Equal(231.0, ZALNOLIA.modFunctions.networkVoltagePhaseR)
            Assert.Equal(12345.0, ZALNOLIA.modFunctions.totalKW)
            Assert.Equal(0.92, ZALNOLIA.modFunctions.networkCosPhiPhaseR)
            Dim alarms As String = ZALNOLIA.modFunctions.alarmString
            Assert.Contains(ZALNOLIA.modFunctions.indefDefinitions(3), alarms)
            Assert.Contains(ZALNOLIA.modFunctions.internalAlarmDefinitions(16), alarms)
        End Using
    End Sub

    <Fact>
    Public Sub ReceiverDropsBadFramesAndJoinsSplitOnes()
        Using form As New ZALNOLIA.frmMain
            form.Show()
            ' A wrong checksum drops the frame.
            Dim f() As Byte = Frame(ZALNOLIA.frmMain.messageTypes.message_mains_basic_parameters, 200, 0)
            f(71) = f(71) Xor 1
            Receive(form, f)
            Assert.NotEqual(200.0, ZALNOLIA.modFunctions.networkVoltagePhaseR)
            ' LEN over 66 sends the receiver back to wait for AA, so the next frame is still taken whole.
            Receive(form, (New Byte() {&HAA, 67}).Concat(Frame(ZALNOLIA.frmMain.messageTypes.message_mains_basic_parameters, 201, 0)))
            Assert.Equal(201.0, ZALNOLIA.modFunctions.networkVoltagePhaseR)
            ' A frame split over two reads is joined.
            f = Frame(ZALNOLIA.frmMain.messageTypes.message_mains_basic_parameters, 202, 0)
            Receive(form, f.Take(30))
            Assert.Equal(201.0, ZALNOLIA.modFunctions.networkVoltagePhaseR)
            Receive(form, f.Skip(30))
            Assert.Equal(202.0, ZALNOLIA.modFunctions.networkVoltagePhaseR)
        End Using
    End Sub
End Class
