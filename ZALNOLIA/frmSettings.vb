' Edits the program's settings, which are kept in the second table of J89Y01A.xml, and sets one
' registry flag for each language under HKLM. On Load the two port lists are filled first, because
' getProgramParameters selects ports by matching item text, and then the stored row is copied into
' the controls. Save runs updateProgramParameters, which writes the controls back into the row,
' refreshes the shared settings from it, sets the registry flags and rewrites the XML. saveOptions
' stays False from Load until updateProgramParameters reaches its end. The CheckedChanged handlers
' enable or disable dependent controls to match their check box.
Imports System.Threading
Imports Microsoft.Win32
Public Class frmSettings
    ''' <summary>
    ''' Scratch holder for a language item, reused in updateProgramParameters for the selected item
    ''' and then for each item in turn.
    ''' </summary>
    Dim itemDataLanguages As Mylist
    Dim itemDataPort As Mylist
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while listing ports are dropped silently. getProgramParameters reports its own
        ' errors.
        Try
            saveOptions = False
            ' Example: if the system reports COM1 and COM3 and the stored ports are 5 and 2, the
            ' range is COM1 to COM5. Union keeps the system names first and skips duplicates,
            ' which gives COM1, COM3, COM2, COM4, COM5.
            Dim portNames As String() = System.IO.Ports.SerialPort.GetPortNames()
            ' Mono gives /dev/tty* names; the COMn names that the settings store stand beside them.
            portNames = portNames.Union(Enumerable.Range(1, Math.Max(portNames.Length, Math.Max(serialport, GSMserialport))).Select(Function(n) "COM" & n)).ToArray()
            Dim portIndex As Integer
            For Each itemName As String In portNames
                ' Each item pairs the port name with its position in the list.
                cmbComPort.Items.Add(New Mylist(itemName, portIndex))
                portIndex = portIndex + 1
            Next
            Dim portNamesGSM As String() = System.IO.Ports.SerialPort.GetPortNames()
            Dim gsmPortIndex As Integer
            ' The GSM list is filled from the same merged names, so both lists offer identical
            ' choices.
            For Each itemName As String In portNames
                cmbGSMport.Items.Add(New Mylist(itemName, gsmPortIndex))
                gsmPortIndex = gsmPortIndex + 1
            Next
            ' These start disabled. The Checked assignments in getProgramParameters raise
            ' CheckedChanged, which enables them again when the stored flag is set.
            lblUpdateTime.ForeColor = Color.Gray
            numUpdateTime.Enabled = False
            lblNetworkPassword.Enabled = False
            txtNetworkPassword.Enabled = False
            getProgramParameters()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        dlgOpen.Filter = "WAV " & LocRM.GetString("strFiles") & "(*.WAV)|*.wav"
        ' The dialog's result is not checked. Only FileName decides, and an empty name falls back
        ' to alarm.wav beside the executable.
        dlgOpen.ShowDialog()
        If dlgOpen.FileName <> "" Then
            txtSoundFile.Text = dlgOpen.FileName
        Else
            txtSoundFile.Text = Application.StartupPath & "\alarm.wav"
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            updateProgramParameters()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chkAudibleWarning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAudibleWarning.CheckedChanged
        If chkAudibleWarning.Checked Then
            txtSoundFile.Enabled = True
            lblSoundFile.Enabled = True
            cmdBrowse.Enabled = True
        Else
            txtSoundFile.Enabled = False
            lblSoundFile.Enabled = False
            cmdBrowse.Enabled = False
        End If
    End Sub
    Private Sub chkNetworkEnable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNetworkEnable.Click
        If chkNetworkEnable.Checked Then
            ' Click comes after CheckedChanged has already enabled the password fields. Answering
            ' No unchecks the box, which raises CheckedChanged again and disables them. Checked
            ' assignments made in code raise no Click, so loading never shows this prompt.
            Dim Answer As MsgBoxResult = MsgBox(LocRM.GetString("strUnauthorizedWarning"), MsgBoxStyle.YesNo, LocRM.GetString("strWarning"))
            If Answer = MsgBoxResult.Yes Then
                chkNetworkEnable.Checked = True
            Else
                chkNetworkEnable.Checked = False
            End If
        End If
    End Sub
    Private Sub chkInternetUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInternetUpdate.CheckedChanged
        If chkInternetUpdate.Checked Then
            numUpdateTime.Enabled = True
            lblUpdateTime.ForeColor = Color.Black
            lblUpdateTime.Enabled = True
        Else
            ' Unchecking greys the label and disables the number box, but leaves
            ' lblUpdateTime.Enabled as it was.
            lblUpdateTime.ForeColor = Color.Gray
            numUpdateTime.Enabled = False
        End If
    End Sub
    Private Sub chkNetworkEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNetworkEnable.CheckedChanged
        If chkNetworkEnable.Checked Then
            lblNetworkPassword.Enabled = True
            txtNetworkPassword.Enabled = True
        Else
            lblNetworkPassword.Enabled = False
            txtNetworkPassword.Enabled = False
        End If
    End Sub
    Private Sub updateProgramParameters()
        Try
            Dim myDS = New DataSet()
            Dim retry As Integer
            ' The bare name resolves against the current directory, which can differ from
            ' StartupPath.
            If System.IO.File.Exists("J89Y01A.xml") Then
                myDS.ReadXml("J89Y01A.xml")
            Else
                ' The file beside the executable is read once it exists; still missing after the
                ' sixth wait, the table lookup below throws and the Catch tells the user.
                For retry = 0 To 5
                    If (System.IO.File.Exists(Application.StartupPath & "\J89Y01A.xml")) Then
                        myDS.ReadXml(Application.StartupPath & "\J89Y01A.xml")
                        Exit For
                    End If
                    Thread.Sleep(100)
                Next retry
            End If
            ' Only the second table (index 1) holds the settings row.
            Dim Table As DataTable = myDS.Tables(1)
            ' The filter "1=1" selects every row.
            Dim resultRows As DataRow() = Table.Select("1=1")
            If resultRows.Length >= 1 Then
                Dim myDR As DataRow
                For Each myDR In resultRows
                    ' With no selection, Items(-1) throws, nothing is written and the Catch below
                    ' tells the user.
                    itemDataPort = cmbComPort.Items(cmbComPort.SelectedIndex)
                    itemDataLanguages = cmbLanguages.Items(cmbLanguages.SelectedIndex)
                    myDR("maxdatasize") = txtMaxDataSize.Text
                    myDR("autoadjust") = chkAutoAdjust.Checked
                    myDR("audible") = chkAudibleWarning.Checked
                    myDR("modemChecked") = frmMainModem
                    myDR("serialChecked") = frmMainLocal
                    myDR("soundfile") = txtSoundFile.Text
                    myDR("language") = itemDataLanguages.ItemData
                    ' Trim removes any C, O or M characters from both ends. "COM12" becomes "12",
                    ' which getProgramParameters rebuilds as "COM12".
                    myDR("serialport") = cmbComPort.Text.Trim("COM".ToCharArray)
                    myDR("GSMserialport") = cmbGSMport.Text.Trim("COM".ToCharArray)
                    myDR("GSMseriBagli") = chkGSM.Checked
                    myDR("webserver") = txtWebServer.Text
                    myDR("updatetime") = numUpdateTime.Value
                    myDR("networkenable") = chkNetworkEnable.Checked
                    myDR("internetupdate") = chkInternetUpdate.Checked
                    myDR("SendInfinternet") = chkSendInfInternet.Checked
                    ' Both secrets are stored through getEncrypted, and getProgramParameters
                    ' reverses them with getDecrypted.
                    myDR("networkpassword") = getEncrypted(txtNetworkPassword.Text)
                    myDR("companyid") = getEncrypted(txtCompanyId.Text)
                    myDR("wakeup") = chkWakeUp.Checked
                    ' The shared settings are refreshed from the row rather than from the
                    ' controls, so they take the stored form. For example, serialport holds "12",
                    ' not "COM12".
                    wakeUp = myDR("wakeup")
                    maxDataSize = myDR("maxdatasize")
                    autoAdjust = myDR("autoadjust")
                    audibleWarning = myDR("audible")
                    soundFile = myDR("soundfile")
                    language = myDR("language")
                    serialport = myDR("serialport")
                    GSMserialport = myDR("GSMserialport")
                    webServer = myDR("webserver")
                    updateTime = myDR("updatetime")
                    internetUpdate = myDR("internetupdate")
                    SendInfintern = myDR("SendInfinternet")
                    ' Opens HKLM for writing, creating the key on the first save. If this fails,
                    ' the XML below is never written, because WriteXml runs after the loop.
                    ' Named as frmMain names it: Mono keeps each spelling of a key name apart.
                    Dim regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
                    Dim counter As Integer
                    ' Every language gets a flag: True for the selected one, stored as the text
                    ' of the Boolean.
                    For counter = 0 To cmbLanguages.Items.Count - 1
                        itemDataLanguages = cmbLanguages.Items(counter)
                        ' Example: with three languages and index 1 selected, the first and third
                        ' get False and the second gets True, each under "l_" plus its
                        ' abbreviation.
                        regKey.SetValue("l_" & itemDataLanguages.ItemData, counter = cmbLanguages.SelectedIndex)
                    Next counter
                    regKey.Close()
                Next
                ' WriteXml uses the bare name, so a file that was read from StartupPath is saved
                ' to the current directory when the two differ.
                myDS.AcceptChanges()
                myDS.WriteXml("J89Y01A.xml")
            End If
            ' This is reached with or without rows. With none, the XML and the registry are left
            ' untouched.
            myDS.Clear()
            myDS = Nothing
            MsgBox(LocRM.GetString("strParamUpdate"), MsgBoxStyle.Information)
            ' Set only after every step above has succeeded.
            saveOptions = True
        Catch ex As Exception
            MsgBox(LocRM.GetString("strMainNotSaved") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub getProgramParameters()
        Try
            Dim myDS = New DataSet()
            Dim retry As Integer
            If System.IO.File.Exists("J89Y01A.xml") Then
                myDS.ReadXml("J89Y01A.xml")
            Else
                For retry = 0 To 5
                    If (System.IO.File.Exists(Application.StartupPath & "\J89Y01A.xml")) Then
                        myDS.ReadXml(Application.StartupPath & "\J89Y01A.xml")
                        Exit For
                    End If
                    Thread.Sleep(100)
                Next retry
            End If
            ' Same table and selection as updateProgramParameters.
            Dim Table As DataTable = myDS.Tables(1)
            Dim myDR As DataRow = Nothing
            Dim resultRows As DataRow() = Table.Select("1=1")
            If resultRows.Length >= 1 Then
                ' Each row overwrites the controls. After the loop myDR still holds the last row,
                ' and the lines below the loop use it.
                For Each myDR In resultRows
                    txtWebServer.Text = myDR("webserver")
                    chkWakeUp.Checked = myDR("wakeup")
                    txtMaxDataSize.Text = myDR("maxdatasize")
                    chkAutoAdjust.Checked = myDR("autoadjust")
                    chkAudibleWarning.Checked = myDR("audible")
                    chkGSM.Checked = myDR("GSMseriBagli")
                    ' An empty sound file falls back to alarm.wav beside the executable.
                    If myDR("soundfile") = "" Then
                        txtSoundFile.Text = Application.StartupPath & "\alarm.wav"
                    Else
                        txtSoundFile.Text = myDR("soundfile")
                        txtSoundFile.SelectAll()
                    End If
                    ' The languages and abb_languages columns are parallel comma lists paired by
                    ' position. If abb_languages has fewer entries, the index throws and the Catch
                    ' shows the message.
                    Dim arrLanguages() As String = Split(myDR("languages"), ",")
                    Dim abbLanguages() As String = Split(myDR("abb_languages"), ",")
                    Dim a As Integer
                    For a = 0 To UBound(arrLanguages)
                        cmbLanguages.Items.Add(New Mylist(arrLanguages(a), abbLanguages(a)))
                        ' The item whose abbreviation equals the shared language is selected. If
                        ' none matches, nothing is selected, and a later save fails at the Items
                        ' lookup.
                        If abbLanguages(a) = language Then
                            cmbLanguages.SelectedIndex = a
                        End If
                    Next a
                    ' Item text is compared with "COM" plus the stored number, and the first match
                    ' wins. With no match the list stays unselected, which also makes a later save
                    ' fail.
                    For a = 0 To cmbComPort.Items.Count - 1
                        If cmbComPort.Items(a).ToString <> "" Then
                            If cmbComPort.Items(a).ToString = "COM" + myDR("serialport") Then
                                cmbComPort.SelectedIndex = a
                                Exit For
                            End If
                        End If
                    Next
                    For a = 0 To cmbGSMport.Items.Count - 1
                        If cmbGSMport.Items(a).ToString <> "" Then
                            If cmbGSMport.Items(a).ToString = "COM" + myDR("GSMserialport") Then
                                cmbGSMport.SelectedIndex = a
                                Exit For
                            End If
                        End If
                    Next
                    ' NumericUpDown.Value throws if the stored number is outside Minimum to
                    ' Maximum. In that case the Catch shows the error and the fields after this
                    ' line stay unset.
                    numUpdateTime.Value = myDR("updatetime")
                    ' This raises CheckedChanged, which enables the password fields, but not
                    ' Click, so no warning appears.
                    chkNetworkEnable.Checked = myDR("networkenable")
                    chkSendInfInternet.Checked = myDR("SendInfinternet")
                Next
                ' Load disabled the update-time controls. They are enabled here when the last
                ' row's flag is set.
                chkInternetUpdate.Checked = myDR("internetupdate")
                If chkInternetUpdate.Checked Then
                    numUpdateTime.Enabled = True
                    lblUpdateTime.ForeColor = Color.Black
                End If
                ' Decrypted from the last row only, matching how updateProgramParameters stores
                ' them.
                txtNetworkPassword.Text = getDecrypted(myDR("networkpassword"))
                txtCompanyId.Text = getDecrypted(myDR("companyid"))
            End If
            myDS.Clear()
            myDS = Nothing
        Catch ex As Exception
            ' Only the message is shown, and controls filled before the error keep their values.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
