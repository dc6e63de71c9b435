Imports System.IO
Imports System.Linq
Imports System.Threading
Imports Microsoft.Win32
Imports ZALNOLIA

''' <summary>
''' Program settings: frmSettings writes J89Y01A.xml table 1 and the language flags, and
''' modFunctions.main restarts the main form so that it reads them. J89Y01A.xml, the flags and the
''' thread's cultures are put back after each test.
''' </summary>
Public Class SettingsTests
    Implements IDisposable
    ''' <summary>
    ''' Value names of the three language flags, in the same order as the language combo's indexes:
    ''' 0 Turkish, 1 English, 2 German.
    ''' </summary>
    Private Shared ReadOnly flagNames As String() = {"l_tr", "l_en", "l_de"}
    ''' <summary>
    ''' Field initializers run during construction, before the test body, so these hold the flags as
    ''' found; an absent value reads as Nothing.
    ''' </summary>
    Private ReadOnly flags As Object() = ReadFlags()
    Private ReadOnly cultures As Globalization.CultureInfo() = {Thread.CurrentThread.CurrentCulture, Thread.CurrentThread.CurrentUICulture}

    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        ' Overwrite is on, so an existing backup does not stop the copy.
        File.Copy("J89Y01A.xml", "J89Y01A.xml.bak", True)
        ' The main window's init writes reports/report.txt before it sets LocRM.
        Directory.CreateDirectory("reports")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Copy("J89Y01A.xml.bak", "J89Y01A.xml", True)
        File.Delete("J89Y01A.xml.bak")
        Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
            For i As Integer = 0 To 2
                ' A flag that was absent before is deleted again; False keeps DeleteValue from
                ' throwing when it is already gone.
                If flags(i) Is Nothing Then regKey.DeleteValue(flagNames(i), False) Else regKey.SetValue(flagNames(i), flags(i))
            Next
        End Using
        ' Saving a language changes the thread's cultures, as the theory asserts, so both are put
        ' back.
        Thread.CurrentThread.CurrentCulture = cultures(0)
        Thread.CurrentThread.CurrentUICulture = cultures(1)
    End Sub

    ''' <summary>The language flags under the key name frmMain uses. Mono drops every open handle of a key when one of them closes, so each read opens the key anew.</summary>
    Private Shared Function ReadFlags() As Object()
        Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
            Return flagNames.Select(Function(n) regKey.GetValue(n)).ToArray()
        End Using
    End Function

    ''' <summary>Runs action while a timer closes each message box that it opens, or else runs stepAction; after 30 s it closes every form. Returns the texts of the message boxes.</summary>
    Private Shared Function Drive(ByVal action As Action, Optional ByVal stepAction As Action = Nothing) As List(Of String)
        Dim deadline As Integer = Environment.TickCount + 30000
        Dim texts As New List(Of String)
        Using tmr As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     ' Once the deadline passes, every open form is picked and
                                     ' closed.
                                     Dim boxes = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType.Name.Contains("MessageBox") Or Environment.TickCount > deadline).ToList()
                                     If Environment.TickCount > deadline Then saveOptions = False
                                     ' Only forms named exactly MessageBoxForm give up text, read
                                     ' from their private msgbox_text field; other matches are
                                     ' just closed.
                                     texts.AddRange(boxes.Where(Function(b) b.GetType.Name = "MessageBoxForm").Select(Function(b) CStr(b.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(b))))
                                     boxes.ForEach(Sub(b) b.Close())
                                     ' The next step runs only on a tick with no box open, so a
                                     ' pending message is always dismissed first.
                                     If boxes.Count = 0 AndAlso stepAction IsNot Nothing Then stepAction()
                                 End Sub
            tmr.Start()
            ' Tick fires only while action pumps messages; Drive returns when action returns.
            action()
        End Using
        Return texts
    End Function

    <Fact>
    Public Sub SavedSettingsAreWhatTheRestartedMainFormReads()
        ' The shared mainForm is swapped for a fresh form here and put back after the run.
        Dim before As frmMain = modFunctions.mainForm, first As New frmMain
        modFunctions.mainForm = first
        ' stage advances from 0 to 3 (open settings, fill in and save, close), and seen is filled
        ' once from the restarted form.
        Dim stage As Integer, seen As Object() = Nothing
        Drive(AddressOf modFunctions.main,
            Sub()
                Dim s As frmSettings = Application.OpenForms.OfType(Of frmSettings)().FirstOrDefault()
                ' The restarted main form is a new instance; once it is visible, its settings are
                ' captured and it is closed.
                If modFunctions.mainForm IsNot first AndAlso modFunctions.mainForm.Visible AndAlso seen Is Nothing Then
                    seen = {serialport, tempItemDataPort.Name, language, reg_language, updateTime, wakeUp, SendInfintern, company_id, newForm.IsDisposed}
                    modFunctions.mainForm.Close()
                ElseIf stage = 0 AndAlso first.Visible Then
                    stage = 1
                    ' BeginInvoke posts the click, so this tick returns before the click's handler
                    ' runs.
                    first.BeginInvoke(New MethodInvoker(AddressOf first.btnProgramSettings.PerformClick))
                ElseIf stage = 1 AndAlso s IsNot Nothing AndAlso s.Visible Then
                    stage = 2
                    ' COM2 must be listed, because FindStringExact gives -1 otherwise, which
                    ' clears the selection.
                    s.cmbComPort.SelectedIndex = s.cmbComPort.FindStringExact("COM2")
                    s.cmbLanguages.SelectedIndex = 1
                    s.numUpdateTime.Value = 45
                    s.chkWakeUp.Checked = True
                    s.chkSendInfInternet.Checked = True
                    s.txtCompanyId.Text = "Firma 7"
                    s.txtNetworkPassword.Text = "gizli-9"
                    s.BeginInvoke(New MethodInvoker(AddressOf s.cmdSave.PerformClick))
                ElseIf stage = 2 AndAlso saveOptions Then
                    stage = 3
                    s.BeginInvoke(New MethodInvoker(AddressOf s.cmdClose.PerformClick))
                End If
            End Sub)
        modFunctions.mainForm = before

        ' COM2 comes back both as serialport 2 and as the port's name, index 1 as en and _en, and
        ' newForm is not disposed.
        Assert.Equal(New Object() {2, "COM2", "en", "_en", 45, True, True, "Firma 7", False}, seen)
        ' A fresh settings form must show every entered value, the password included.
        Using again As New frmSettings
            again.Show()
            Application.DoEvents()
            Assert.Equal("COM2", again.cmbComPort.Text)
            Assert.Equal("English", again.cmbLanguages.Text)
            Assert.Equal(45D, again.numUpdateTime.Value)
            Assert.True(again.chkWakeUp.Checked And again.chkSendInfInternet.Checked)
            Assert.Equal("Firma 7", again.txtCompanyId.Text)
            Assert.Equal("gizli-9", again.txtNetworkPassword.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(0, "", "tr")>
    <InlineData(1, "_en", "en")>
    <InlineData(2, "_de", "de")>
    Public Sub EachLanguageGetsItsFlagAndTheMainFormFollowsIt(ByVal index As Integer, ByVal suffix As String, ByVal culture As String)
        Using main As New frmMain, s As New frmSettings
            main.Show()
            s.Show()
            Application.DoEvents()
            s.cmbLanguages.SelectedIndex = index
            Drive(AddressOf s.cmdSave.PerformClick)
        End Using
        ' Only the chosen flag reads True; the values are compared as text.
        Assert.Equal(Enumerable.Range(0, 3).Select(Function(i) CStr(i = index)), ReadFlags().Select(Function(v) CStr(v)))
        ' Constructing a main form is expected to apply the flags to reg_language and the UI
        ' culture.
        Using form As New frmMain
            Assert.Equal(suffix, reg_language)
            Assert.Equal(culture, Thread.CurrentThread.CurrentUICulture.Name)
        End Using
        ' Reset so that later tests do not start with the saved state.
        saveOptions = False
    End Sub

    ''' <summary>The first save creates the missing key; a save that fails (no port chosen) says so.</summary>
    <Fact>
    Public Sub SaveCreatesTheMissingKeyAndTellsWhenItFails()
        ' No main form is built here, so LocRM is set directly for the message texts.
        LocRM = New Resources.ResourceManager("ZALNOLIA.strResources", GetType(frmMain).Assembly)
        Dim kept As Dictionary(Of String, Object)
        Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
            ' Every value under the key is kept, since the key is deleted below and Dispose
            ' restores only the three flags.
            kept = regKey.GetValueNames().ToDictionary(Function(n) n, Function(n) regKey.GetValue(n))
        End Using
        ' The ports that the main window reads from J89Y01A.xml, so that both port lists hold them.
        serialport = 1
        GSMserialport = 2
        Try
            Using s As New frmSettings
                s.Show()
                Application.DoEvents()
                s.cmbLanguages.SelectedIndex = 0
                ' False makes a missing key no error; the save must create it again.
                Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\\NORBETEC", False)
                Assert.Equal({LocRM.GetString("strParamUpdate")}, Drive(AddressOf s.cmdSave.PerformClick))
                Assert.Equal({"True", "False", "False"}, ReadFlags().Select(Function(v) CStr(v)))
                saveOptions = False
                ' With no port chosen the save must fail: one message starting with
                ' strMainNotSaved, and saveOptions stays False.
                s.cmbComPort.SelectedIndex = -1
                Dim texts = Drive(AddressOf s.cmdSave.PerformClick)
                Assert.StartsWith(LocRM.GetString("strMainNotSaved"), texts.Single())
                Assert.False(saveOptions)
            End Using
        Finally
            Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
                For Each value In kept
                    regKey.SetValue(value.Key, value.Value)
                Next
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub EncryptedFieldsRoundTrip()
        For Each text As String In {"", "7", "Firma 7"}
            Dim stored As String = getEncrypted(text)
            Assert.Equal(text.Length, stored.Length)
            ' Empty text is exempt, because at equal length it cannot change.
            Assert.True(text = "" Or stored <> text)
            Assert.Equal(text, getDecrypted(stored))
        Next
    End Sub
End Class
