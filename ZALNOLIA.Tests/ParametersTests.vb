Imports System.IO
Imports System.Reflection
Imports ZALNOLIA
Imports ZALNOLIA.modFunctions

''' <summary>
''' The parameters screen on a program image and EEPROM laid in programBuf/eepromBuf as a device
''' read leaves them (passwords 1111, 2222, 3333 for levels 1-3). The screen reads its definitions
''' from J89Y01A.xml beside the running program (Application.StartupPath), under the test runner
''' the test host's folder: each test puts a copy there and removes it when done.
''' </summary>
Public Class ParametersTests
    Implements IDisposable

    ''' <summary>
    ''' The program reads this copy beside itself, while the test's own J89Y01A.xml stays in the
    ''' working folder as the source for each copy.
    ''' </summary>
    Private ReadOnly xmlPath As String = Path.Combine(Application.StartupPath, "J89Y01A.xml")

    Public Sub New()
        ' The working folder becomes the test assembly's folder, so relative names such as
        ' "J89Y01A.xml" and "reports" resolve there.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        File.Copy("J89Y01A.xml", xmlPath, True)
        Directory.CreateDirectory("reports")
        mainForm.Show()
        ' Lets the shown main form finish loading before a test drives it.
        Application.DoEvents()
        saveParametersToFile = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the copied definitions are removed; the reports folder is kept.
        File.Delete(xmlPath)
    End Sub

    <Fact>
    Public Sub DeviceImageShowsOnTheTabsAndEditsGoBackIntoTheImage()
        Dim image() As Byte = LoadImage()
        Dim form As frmParameters = Shown("3333")
        ' Byte 80 of the image is 230 and is shown as 230 in txtgen0, so the decode of that byte
        ' can be traced directly.
        Assert.Equal(230, CDbl(Box(form, "txtgen0").Text))
        Assert.Equal(240, CDbl(Box(form, "txtgen1").Text))
        Assert.Equal(300, CDbl(Box(form, "txtgen10").Text))
        Assert.Equal("SITE-7", Box(form, "txtstr27").Text)
        Assert.Equal("0212", Box(form, "txtstr28").Text)
        Assert.Equal(1234, CDbl(Box(form, "txtcon13").Text))
        Assert.Equal(30, CDbl(Box(form, "txtcon46").Text))
        Assert.Equal(5, CDbl(Box(form, "txtSENSOR3_V1").Text))
        Assert.Equal("17", Box(form, "cmbwork12").Text)
        Assert.Equal(CStr(RUNCNT), Box(form, "txtcnt0").Text)
        Assert.Equal(24.5, RUNCNT)
        Assert.Equal("15.3.2024", DATETIM)

        Box(form, "txtgen0").Text = "9999"
        ' textChanges is called directly with the box as sender; it brings 9999 down to 255, the
        ' same result assignLimits gives for "255_0" with 300.
        Run(form, "textChanges", Box(form, "txtgen0"), EventArgs.Empty)
        Assert.Equal("255", Box(form, "txtgen0").Text)
        Box(form, "txtgen0").Text = "225"
        Box(form, "txtgen25").Text = "40"
        Box(form, "txtcon45").Text = "26"
        Box(form, "txtcon46").Text = "31"
        ' Saving writes the edits back into programBuf; the expected image is the loaded copy with
        ' the changed bytes patched in, for example byte 80 becomes 225 to match txtgen0.
        form.MenuItem5.PerformClick()
        image(80) = 225 : image(105) = 80 : image(178) = 4 : image(179) = 1 : image(180) = 54
        ' Only the first 452 bytes are compared.
        Assert.Equal(image.Take(452), programBuf.Take(452))
        Assert.True(saveParametersToDevice)
    End Sub

    <Fact>
    Public Sub PrmFileSavesAndOpensAgain()
        Dim image() As Byte = LoadImage()
        ' A unique temporary name keeps runs and tests from sharing a file.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "zal" & Guid.NewGuid.ToString("N") & ".prm")
        Shown("3333").MenuItem6.PerformClick()
        mainForm.dlgSave.FileName = path
        ' An empty text accepts the next dialog without typing anything into it.
        Answer("")
        Assert.True(Run(mainForm, "saveToFile"))
        Dim saved() As Byte = File.ReadAllBytes(path)
        ' 1280 bytes are written, and those from offset 1024 on equal eepromBuf, so the EEPROM is
        ' stored after the first 1024 bytes.
        Assert.Equal(1280, saved.Length)
        Assert.Equal(eepromBuf, saved.Skip(1024))

        ' programBuf is cleared so that a match afterwards can only come from reading the file.
        Array.Clear(programBuf, 0, programBuf.Length)
        Dim form As New frmParameters
        ' The first answer fills the open dialog with the path, and the second gives the level-3
        ' password.
        Answer(path, "3333")
        form.MenuItem3.PerformClick()
        File.Delete(path)
        Assert.Equal(image.Take(452), programBuf.Take(452))
        Assert.Equal(230, CDbl(Box(form, "txtgen0").Text))
    End Sub

    <Fact>
    Public Sub PrmFileSavesEachTime()
        LoadImage()
        ' The 1.5 s check after each write is the program's own; five saves in a row each succeed.
        For n = 1 To 5
            ' Each save goes to a new file that is deleted straight after, so no save overwrites
            ' another.
            mainForm.dlgSave.FileName = Path.Combine(Path.GetTempPath(), "zal" & Guid.NewGuid.ToString("N") & ".prm")
            Answer("")
            Assert.True(Run(mainForm, "saveToFile"))
            File.Delete(mainForm.dlgSave.FileName)
        Next
    End Sub

    ''' <summary>
    ''' The device stand-in answers each memory read the download timer sends (obuf), its answer going into inbuf as the
    ''' serial read leaves it: downloadParameters returns once both the program image and the EEPROM are read.
    ''' </summary>
    <Fact>
    Public Sub DownloadParametersReturnsWithTheProgramAndTheEepromRead()
        Dim device = FirmwareTests.DeviceInto(mainForm)
        Dim asked As Integer = -1
        Dim answer As Timers.ElapsedEventHandler =
            Sub()
                ' The handler answers only while a message is outstanding, and only once per
                ' partNo, because the timer can tick several times for the same part.
                If Not CBool(FirmwareTests.Field(mainForm, "message_sent")) OrElse mainForm.partNo = asked Then Return
                asked = mainForm.partNo
                Dim obuf() As Byte = FirmwareTests.Field(mainForm, "obuf")
                ' The answer echoes the first two bytes of obuf and ends with the sum of all bytes
                ' mod 256; for example, 170+2+255+253+53 with obuf 0,0 gives 733, which mod 256 is
                ' 221.
                Dim frame() As Byte = {&HAA, 2, &HFF, &HFD, &H35, obuf(0), obuf(1)}
                Array.ForEach(frame.Concat({CByte(frame.Sum(Function(b) CInt(b)) Mod 256)}).ToArray(), AddressOf device.Take)
            End Sub
        AddHandler mainForm.tmrDownloadSW.Elapsed, answer
        ' The download runs only with a connected device; the Finally clears the flag, removes the
        ' handler and stops the timer so that later tests see none of this.
        isDeviceConnected = True
        Try
            mainForm.downloadParameters()
            Assert.False(FirmwareTests.Field(mainForm, "message_sent"))
            Assert.Equal(CType(FirmwareTests.Field(device, "eeprom"), Byte()), eepromBuf)
            Assert.Equal(CType(FirmwareTests.Field(device, "image"), Byte()), programBuf.Take(7 * 64))
        Finally
            isDeviceConnected = False
            RemoveHandler mainForm.tmrDownloadSW.Elapsed, answer
            mainForm.tmrDownloadSW.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' An unknown password gives level 0, so even the level-1 box and menu stay disabled.
    ''' </summary>
    <Theory>
    <InlineData("1111", 1)>
    <InlineData("2222", 2)>
    <InlineData("3333", 3)>
    <InlineData("4444", 0)>
    Public Sub PasswordGivesItsLevel(ByVal password As String, ByVal level As Integer)
        LoadImage()
        Dim form As frmParameters = Shown(password)
        Assert.Equal(level >= 1, Box(form, "txtgen0").Enabled)
        Assert.Equal(level >= 2, Box(form, "txtcon0").Enabled)
        Assert.Equal(level >= 3, Box(form, "txtop_mode7").Enabled)
        Assert.Equal(level >= 1, form.MenuItem4.Enabled)
    End Sub

    <Theory>
    <InlineData(&H0, 100, 100.0)>
    <InlineData(&H1, 100, 200.0)>
    <InlineData(&H2, 100, 50.0)>
    <InlineData(&H3, 10, 100.0)>
    <InlineData(&H4, 125, 12.5)>
    <InlineData(&H5, 100, 20.0)>
    <InlineData(&H108, 15, 300.0)>
    <InlineData(&HCA0, 4, 1.0)>
    <InlineData(&HCA0, 251, 0.0)>
    <InlineData(&HC40, 3, 11.0)>
    Public Sub ScaleCodesShowAndReadBack(ByVal type As Integer, ByVal raw As Integer, ByVal shown As Double)
        Dim form As New frmParameters
        Assert.Equal(shown, CDbl(Run(form, "formatDataValue", raw, type)))
        ' The reverse is checked only when bits 4-7 of the type are clear: &H108 And &HF0 is 0, so
        ' it is checked, while &HCA0 and &HC40 are not; 12.5 for type &H4 must read back as 125 to
        ' 6 places.
        If (type And &HF0) = 0 Then Assert.Equal(raw, CDbl(Run(form, "formatDataValueReverse", shown, type)), 6)
    End Sub

    <Theory>
    <InlineData("255_0", "300", "255")>
    <InlineData("255_1", "300", "300")>
    <InlineData("255_3232", "5", "1")>
    <InlineData("255_0", "-3", "0")>
    <InlineData("255_0", "x", "0")>
    <InlineData(Nothing, "x", "x")>
    Public Sub LimitsClampTheValue(ByVal limit As String, ByVal value As String, ByVal result As String)
        ' In the cases above, a limit string leaves a number in range, raises a negative entry or
        ' text that is not a number to "0", and a Nothing limit passes the text through unchanged.
        Assert.Equal(result, Run(New frmParameters, "assignLimits", limit, value))
    End Sub

    <Fact>
    Public Sub EntryThatDoesNotConvertStopsTheSave()
        LoadImage()
        Dim form As frmParameters = Shown("3333")
        ' An empty box cannot be converted, so the save is refused and the dialog that reports it
        ' is accepted.
        Box(form, "txtgen0").Text = ""
        PrintTests.AcceptingDialog(AddressOf form.MenuItem5.PerformClick)
        Assert.False(saveParametersToDevice)
    End Sub

    <Fact>
    Public Sub ShortPrmFileIsReportedAndClosed()
        LoadImage()
        Dim form As frmParameters = Shown("3333")
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "zal" & Guid.NewGuid.ToString("N") & ".prm")
        File.WriteAllBytes(path, New Byte(99) {})
        Answer(path, "")
        form.MenuItem3.PerformClick()
        ' Opening the file with FileShare.None succeeds only if the program closed it after
        ' reporting the short file.
        File.Open(path, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub WordHelpersKeepLeadingZerosSignAndHexLetters()
        ' The second argument goes into the high word: 1 and 5 give &H10005; 128 as the second
        ' byte makes -5, and 10 survives the trip through hex letters.
        Assert.Equal(&H10005L, CDoubleHndM(5, 1))
        Assert.Equal(-5, CWordSync(5, 128))
        Assert.Equal(10L, HexToDec(DecToHex(10)))
    End Sub

    ''' <summary>
    ''' Fills the buffers with the test image and decodes them as the end of a device read does.
    ''' </summary>
    Private Shared Function LoadImage() As Byte()
        ' Each pair is a programBuf offset and the byte written there.
        Dim bytes(,) As Integer = {{0, 5}, {23, 100}, {24, 150}, {64, 3}, {65, 85}, {80, 230}, {81, 120}, {84, 50}, {90, 15}, {105, 60}, _
            {130, 87}, {131, 4}, {132, 174}, {133, 8}, {134, 5}, {135, 13}, {137, 50}, {148, 210}, {149, 4}, {158, 30}, {162, 86}, {174, 8}, _
            {175, 3}, {176, 42}, {177, 4}, {178, 240}, {180, 44}, {181, 1}, {184, 7}, {186, 20}, {214, 133}, {215, 3}, {234, 5}, {235, 9}, _
            {248, 80}, {249, 8}, {288, 226}, {290, 4}, {291, 1}, {320, 10}, {322, 120}, {324, 50}, {326, 80}, {384, 10}, {386, 50}, _
            {416, 20}, {418, 75}}
        Dim I As Integer
        Array.Clear(programBuf, 0, programBuf.Length)
        Array.Clear(eepromBuf, 0, eepromBuf.Length)
        ' Order matters: the 255 fill at 256-287 is overwritten by the bytes at 256-259 and then
        ' by the table, so the table's entries win wherever they overlap.
        For I = 0 To 31 : programBuf(256 + I) = 255 : Next
        ' The name is padded to 20 characters, filling offsets 192-211, which txtstr27 shows
        ' trimmed as "SITE-7".
        For I = 0 To 19 : programBuf(192 + I) = Asc("SITE-7".PadRight(20)(I)) : Next
        programBuf(257) = 2 : programBuf(258) = 1 : programBuf(259) = 2 : programBuf(256) = 0
        For I = 0 To bytes.GetUpperBound(0) : programBuf(bytes(I, 0)) = bytes(I, 1) : Next
        eepromBuf(0) = 50 : eepromBuf(3) = 100 : eepromBuf(54) = 24 : eepromBuf(55) = 3 : eepromBuf(56) = 15
        ' Decodes the buffers into the shared values that the parameters form and RUNCNT and
        ' DATETIM are read from.
        formatProgramMessage()
        formatEEPROMMessage()
        ' A copy is returned so that later writes into programBuf do not change what the test
        ' expects.
        Return CType(programBuf.Clone, Byte())
    End Function

    ''' <summary>
    ''' A parameters form showing the loaded image at the password's level, as the menu does after
    ''' a device read.
    ''' </summary>
    Private Shared Function Shown(ByVal password As String) As frmParameters
        Dim form As New frmParameters
        ' Answer is queued before checkPassword, because the password dialog is modal; the timer
        ' ticks inside its message loop.
        Answer(password)
        Run(form, "checkPassword")
        Run(form, "initComponents")
        Return form
    End Function

    Private Shared Function Box(ByVal form As frmParameters, ByVal name As String) As Control
        ' The search goes into the tab pages; a missing name throws on (0).
        Return form.TabControl1.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        ' Only non-public instance methods are found.
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Answers the next modal dialogs in turn: the text (if any) goes into the focused box, then
    ''' the dialog's accept button is pressed.
    ''' </summary>
    Private Shared Sub Answer(ParamArray texts() As String)
        Dim queue As New Queue(Of String)(texts)
        Dim last As Form = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' last keeps the dialog just answered from being answered again
                                   ' while it closes, and forms without an accept button are left
                                   ' until one appears.
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f IsNot last)
                                   If dialog Is Nothing OrElse dialog.AcceptButton Is Nothing Then Return
                                   last = dialog
                                   Dim text As String = queue.Dequeue
                                   ' The text goes into the focused control, so this assumes the
                                   ' dialog puts focus on its entry box.
                                   If text <> "" Then dialog.ActiveControl.Text = text
                                   dialog.AcceptButton.PerformClick()
                                   ' The timer stops once every text is used, so later dialogs are
                                   ' left for the test itself.
                                   If queue.Count = 0 Then timer.Stop()
                               End Sub
        timer.Start()
    End Sub
End Class
