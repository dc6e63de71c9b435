' Loads a parameter set into programBuf, either from a .prm file or by download from the device,
' saves it to a file and closes, and prints every tab as plain text. Both load paths clear all six
' tab pages first. Both call checkPassword before initComponents, so the password level and the
' show flags are already set when initComponents runs. checkPassword also turns the print menu on
' or off. sendToPrinter walks the six tab pages in Controls order and labels most values by their
' position rather than by control name, so the printout depends on the order of the controls on
' each page.
Partial Public Class frmParameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reused for every file load. Its filter and file name are reset before each ShowDialog, so an
    ''' earlier choice is not offered again.
    ''' </summary>
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Print menu. checkPassword enables it only when a password level of 1 to 3 was matched.
    ''' </summary>
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Enabled by MenuItem2_Click together with MenuItem6 when a device download starts.
    ''' </summary>
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Save-to-file menu. It is enabled after a successful file read or when a device download
    ''' starts.
    ''' </summary>
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Download menu. MenuItem2_Click disables it during the password prompt and enables it again
    ''' only when isDeviceConnected is True.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' sendToPrinter reads TabPage1 to TabPage6 through these fields. The load handlers clear pages
    ''' through TabControl1.TabPages by index.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage

#Region "Fichier"
    '*********************************************
    ' Ouverture d'un fichier de parametres locaux
    '*********************************************
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim fs As System.IO.FileStream
        Dim progFile As String = ""
        Dim maxItem As Short
        Dim itemIndex As Short

        ' Ouvre le fichier et le lit.
        Dim fileReader As System.IO.BinaryReader
        ' The filter label comes from a localised string, so it follows the interface language
        ' while the pattern stays *.prm.
        dlgOpen.Filter = "PRM " & LocRM.GetString("strFiles") & "(*.prm)|*.prm"
        dlgOpen.FileName = ""
        ' The result of ShowDialog is not checked. A cancelled dialog is recognised by the empty
        ' FileName set just above.
        dlgOpen.ShowDialog()

        progFile = dlgOpen.FileName
        ' Cancelling the dialog leaves the tabs as they were.
        If progFile = "" Then Exit Sub

        fs = New System.IO.FileStream(progFile, System.IO.FileMode.Open)
        fileReader = New System.IO.BinaryReader(fs)

        ' UBound gives the highest index, so the loop below covers every element of programBuf.
        maxItem = UBound(programBuf)

        ' Exactly UBound(programBuf) + 1 bytes are read, for example 512 for an upper bound of
        ' 511. A shorter file makes ReadByte throw EndOfStreamException: it is reported, the file
        ' is closed and the tabs are left as they were. Bytes past that length are ignored.
        Try
            For itemIndex = 0 To maxItem
                programBuf(itemIndex) = 0
                ' Each element is zeroed just before its read, so if ReadByte throws at that
                ' index, that element is left at 0.
                programBuf(itemIndex) = fileReader.ReadByte
            Next itemIndex
        Catch ex As System.IO.EndOfStreamException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        Finally
            ' Finally runs both on the normal path and on the Exit Sub in the Catch, so the stream
            ' is closed either way.
            fs.Close()
            fileReader.Close()
        End Try

        'Cleanup all tab controls
        TabControl1.TabPages(0).Controls.Clear()
        TabControl1.TabPages(1).Controls.Clear()
        TabControl1.TabPages(2).Controls.Clear()
        TabControl1.TabPages(3).Controls.Clear()
        TabControl1.TabPages(4).Controls.Clear()
        TabControl1.TabPages(5).Controls.Clear()

        ' Order matters here. formatProgramMessage runs right after programBuf is filled, then
        ' checkPassword sets the level and the show flags, and initComponents runs last with those
        ' flags in place.
        formatProgramMessage()
        checkPassword()
        initComponents()

        ' A read that fails returns before this line, so the save menu is enabled only after a
        ' complete read.
        MenuItem6.Enabled = True

    End Sub

    '*************************************************************
    ' Lecture des paramètres programme.
    '*************************************************************
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        ' The Catch clause below reuses this local rather than declaring its own.
        Dim ex As Exception

        'Cleanup all tab controls
        TabControl1.TabPages(0).Controls.Clear()
        TabControl1.TabPages(1).Controls.Clear()
        TabControl1.TabPages(2).Controls.Clear()
        TabControl1.TabPages(3).Controls.Clear()
        TabControl1.TabPages(4).Controls.Clear()
        TabControl1.TabPages(5).Controls.Clear()

        ' The wait cursor is set before the download and the password dialog.
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Demande le mot de passe
            If connectedToRemoteComputer = False Then

                ' Everything in this branch runs only when not connected to a remote computer.
                ' Otherwise the handler ends with the six tabs already cleared and nothing
                ' downloaded.
                MenuItem5.Enabled = True
                MenuItem6.Enabled = True

                ' Any exception from downloadParameters or the steps after it reaches the Catch
                ' below, which reports the failure and closes this form.
                mainForm.downloadParameters()

                ' The download menu stays off during the password prompt and afterwards unless
                ' isDeviceConnected is True.
                MenuItem2.Enabled = False

                checkPassword()

                If isDeviceConnected = True Then
                    MenuItem2.Enabled = True
                    ' initComponents runs after checkPassword, so the pages are rebuilt with the
                    ' flags for the level just entered.
                    initComponents()
                Else
                    MenuItem2.Enabled = False
                    MsgBox(LocRM.GetString("errNotConnected"), MsgBoxStyle.Exclamation)
                End If
            End If
        Catch ex
            ' On any failure the form is closed rather than left with empty tabs.
            MsgBox(LocRM.GetString("paramReadFailDevice"))
            Me.Close()
        End Try

    End Sub

    '**************************************************************
    ' Charge les paramètres et ferme la configuration
    '**************************************************************
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Both flags are set before restoreParameters is called, so they already hold these values
        ' while it runs. Device saving is off and file saving is on.
        saveParametersToDevice = False
        saveParametersToFile = True
        restoreParameters()

        ' The form closes right after restoreParameters returns.
        Me.Close()
    End Sub

    '**************************************************************
    ' Ferme la fenêtre des paramètres
    '**************************************************************
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Me.Close()
    End Sub
#End Region

#Region "PasswordCheck"
    '************************************************************
    ' Etablit le niveau de l'utilisateur
    ' En fonction du mot de passe compare au code device
    '************************************************************
    Private Sub checkPassword()
        Dim pwf As frmNetworkPassword

        ' The password, the level and every show flag are reset first, so a cancelled or wrong
        ' entry leaves level 0 with all groups hidden instead of keeping an earlier level.
        devicePassword = 0
        passwordNo = 0
        showGenParam = False
        showFactoryParam = False
        showStringParam = False
        showSensorParam = False
        showOperatingParam = False
        showInputRelayParam = False
        showWeeklySchedule = False

        pwf = New frmNetworkPassword

        ' passwordForDevice is True only while the modal dialog is open and goes back to False as
        ' soon as it closes.
        passwordForDevice = True
        pwf.ShowDialog()
        passwordForDevice = False

        ' devicePassword is read after the dialog closes. The Nothing check turns a missing value
        ' into 0 before the numeric test.
        If IsNothing(devicePassword) Then devicePassword = 0
        ' Non-numeric text skips every comparison, so the level stays 0 and print is disabled
        ' below.
        If IsNumeric(devicePassword) Then
            ' Val converts the numeric text so it can be compared with the values cWord builds
            ' from each PASS entry's low and high byte.
            devicePassword = Val(devicePassword)

            ' Levels are tried in the order 1, 2, 3 and the first match wins. If two PASS entries
            ' build the same value, the lower level is granted.
            If devicePassword = cWord(PASS(1).lowByte, PASS(1).highByte) Then

                ' Level 1 shows only the general, string and weekly schedule groups.
                showGenParam = True
                showFactoryParam = False
                showStringParam = True
                showSensorParam = False
                showOperatingParam = False
                showInputRelayParam = False
                showWeeklySchedule = True

                passwordNo = 1

            ElseIf devicePassword = cWord(PASS(2).lowByte, PASS(2).highByte) Then
                ' Level 2 adds the factory, sensor and input/relay groups. Operating parameters
                ' stay hidden.
                showGenParam = True
                showFactoryParam = True
                showStringParam = True
                showSensorParam = True
                showOperatingParam = False
                showInputRelayParam = True
                showWeeklySchedule = True

                passwordNo = 2

            ElseIf devicePassword = cWord(PASS(3).lowByte, PASS(3).highByte) Then

                ' Level 3 shows every group.
                showGenParam = True
                showFactoryParam = True
                showStringParam = True
                showSensorParam = True
                showOperatingParam = True
                showInputRelayParam = True
                showWeeklySchedule = True

                passwordNo = 3
            End If


        End If

        'Desactive le menu "Imprimer" si le niveau de password est niveau 0
        If passwordNo = 0 Then
            MenuItem4.Enabled = False
        Else
            MenuItem4.Enabled = True
        End If
    End Sub
#End Region

#Region "Printer Management"
    '*********************************
    ' Imprime les paramètres affichés
    '*********************************
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The printout is built from the text currently in the tab controls, not from programBuf,
        ' so edits not yet saved appear in it.
        sendToPrinter()
    End Sub

    '*********************************
    ' Mise sous forme imprimable
    '*********************************
    Private Sub sendToPrinter()
        Dim ctl As Control
        Dim printBuffer As String
        Dim onDayText As String = ""
        Dim onHourText As String = ""
        Dim onMinuteText As String = ""
        Dim offDayText As String
        Dim offHourText As String
        Dim offMinuteText As String
        Dim item As Integer
        Dim workoutLineNo As Integer
        Dim printerDialog As PrintDialog

        'Exporte les paramètres dans un buffer pour impression
        '**************************************************************
        Dim modCounter As Integer

        offDayText = ""
        offHourText = ""
        offMinuteText = ""
        item = 0
        modCounter = 0
        printBuffer = ""

        ' Paramètres Génerateur
        printBuffer = vbNewLine & "************************************************************"

        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintGenParam")
        printBuffer = printBuffer & vbNewLine & "************************************************************"

        ' TabPage1 holds both the general parameters and the weekly schedule combos. They are told
        ' apart by control type and share the item counter.
        For Each ctl In TabPage1.Controls
            ' Types are matched by their full name string, so a control of a derived TextBox or
            ' ComboBox type is left out of the printout.
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Then

                ' Text boxes are labelled by their position in TabPage1.Controls, not by name.
                ' Positions 0 to 26 use generatorParameters and generatorProgramTypes, 27 to 29
                ' the site identifier and two telephone fields, and 30 to 32 the three passwords.
                ' Reordering the controls relabels the report. After the last password item
                ' steps back to 31, as in restoreParameters, so the combos start at 31.
                If (item < 27) Then
                    printBuffer = printBuffer & vbNewLine
                    ' For example, the text box at position 4 prints generatorParameters(4), a
                    ' tab, its text, a space and the unit from generatorProgramTypes(4).
                    printBuffer = printBuffer & formatParameterLabel(generatorParameters(item), 30)
                    printBuffer = printBuffer & vbTab
                    printBuffer = printBuffer & ctl.Text
                    printBuffer = printBuffer & " "
                    printBuffer = printBuffer & formatDataUnit(generatorProgramTypes(item))
                    item = item + 1
                ElseIf (item = 27) Then
                    printBuffer = printBuffer & vbNewLine
                    ' The numeric prefixes on these fixed labels are written in the code, not read
                    ' from a table.
                    printBuffer = printBuffer & formatParameterLabel("300:" & LocRM.GetString("strGenSiteId"), 30)
                    printBuffer = printBuffer & vbTab
                    printBuffer = printBuffer & ctl.Text
                    item = item + 1
                ElseIf (item = 28) Then
                    printBuffer = printBuffer & vbNewLine
                    printBuffer = printBuffer & formatParameterLabel("416:" & LocRM.GetString("strGenTel"), 30)
                    printBuffer = printBuffer & vbTab
                    printBuffer = printBuffer & ctl.Text
                    item = item + 1
                ElseIf (item = 29) Then
                    printBuffer = printBuffer & vbNewLine
                    printBuffer = printBuffer & formatParameterLabel("432:" & LocRM.GetString("strGenTel") & "2", 30)
                    printBuffer = printBuffer & vbTab
                    printBuffer = printBuffer & ctl.Text
                    item = item + 1
                ElseIf (item = 30) Then
                    ' item advances even when a password line is withheld, so positions 31 and 32
                    ' keep their labels whatever the password value.
                    If (passwordNo >= 1) Then
                        printBuffer = printBuffer & vbNewLine
                        printBuffer = printBuffer & formatParameterLabel("200:" & LocRM.GetString("strGenPassword") & "1", 30)
                        printBuffer = printBuffer & vbTab
                        printBuffer = printBuffer & ctl.Text
                    End If
                    item = item + 1
                ElseIf (item = 31) Then
                    If (passwordNo >= 2) Then
                        printBuffer = printBuffer & vbNewLine
                        printBuffer = printBuffer & formatParameterLabel("200:" & LocRM.GetString("strGenPassword") & "2", 30)
                        printBuffer = printBuffer & vbTab
                        printBuffer = printBuffer & ctl.Text
                    End If
                    item = item + 1
                ElseIf (item = 32) Then
                    If (passwordNo >= 3) Then
                        printBuffer = printBuffer & vbNewLine
                        printBuffer = printBuffer & formatParameterLabel("200:" & LocRM.GetString("strGenPassword") & "3", 30)
                        printBuffer = printBuffer & vbTab
                        printBuffer = printBuffer & ctl.Text
                    End If
                    item = item - 1
                End If

            End If

            '**********************************************
            ' Traitement des combobox
            '**********************************************
            If ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Then

                ' item is shared with the text box count above. The six-combo grouping therefore
                ' holds only if exactly 33 text boxes come before the first combo in Controls
                ' order (item is then back at 31); any other count shifts every ON/OFF line.
                If (item = 31) Then
                    printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
                    printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintWeeklyOp")
                    printBuffer = printBuffer & vbNewLine & "************************************************************"
                End If

                If (item - 1) Mod 6 = 0 Then
                    ' For example, the first combo (item 31) gives (31 - 1) Mod 6 = 0, so it is
                    ' the ON day. Items 32 to 36 then fill ON hour, ON minute, OFF day, OFF hour
                    ' and OFF minute.
                    onDayText = ctl.Text
                ElseIf (item - 1) Mod 6 = 1 Then
                    onHourText = ctl.Text
                    ' Only the exact text "0" is padded. An hour of "7" with a minute of "0"
                    ' prints as 7:00, not 07:00.
                    If onHourText = "0" Then onHourText = "00"
                ElseIf (item - 1) Mod 6 = 2 Then
                    onMinuteText = ctl.Text
                    If onMinuteText = "0" Then onMinuteText = "00"
                ElseIf (item - 1) Mod 6 = 3 Then
                    offDayText = ctl.Text
                ElseIf (item - 1) Mod 6 = 4 Then
                    offHourText = ctl.Text
                    If offHourText = "0" Then offHourText = "00"
                ElseIf (item - 1) Mod 6 = 5 Then
                    offMinuteText = ctl.Text
                    If offMinuteText = "0" Then offMinuteText = "00"
                End If
                ' Each group of six combos yields two report lines. The ON line prints once the
                ' third value is read (item 33, 39, ...) and the OFF line once the sixth is read
                ' (item 36, 42, ...). workoutLineNo starts at 0 and rises by one per line, so the
                ' first group prints as 400 (ON) and 401 (OFF), and the second as 402 and 403.
                If (item - 3) Mod 6 = 0 Then
                    printBuffer = printBuffer & vbNewLine
                    printBuffer = printBuffer & formatParameterLabel(CStr(400 + workoutLineNo) & ":" & onDayText, 15, " "c)
                    printBuffer = printBuffer & " ON " & vbTab & onHourText & ":" & onMinuteText
                    modCounter = modCounter + 1
                    workoutLineNo = workoutLineNo + 1

                ElseIf (item - 3) Mod 3 = 0 Then
                    printBuffer = printBuffer & vbNewLine
                    printBuffer = printBuffer & formatParameterLabel(CStr(400 + workoutLineNo) & ":" & offDayText, 15, " "c)
                    printBuffer = printBuffer & " OFF " & vbTab & offHourText & ":" & offMinuteText
                    modCounter = modCounter + 1
                    workoutLineNo = workoutLineNo + 1

                End If
                item = item + 1
            End If
        Next ctl

        printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintFactoryConfig")
        printBuffer = printBuffer & vbNewLine & "************************************************************"


        ' Configuration d'usine
        item = 0
        ' The factory page indexes its tables by the digits in each text box's name. Reordering
        ' the controls does not change the labels, but renaming a box does.
        For Each ctl In TabPage2.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                ' Val turns the extracted digits into the index used for both factoryConfiguration
                ' and factoryConfigTypes.
                item = Val(ExtractNumbers(ctl.Name))
                printBuffer = printBuffer & vbNewLine
                printBuffer = printBuffer & formatParameterLabel(factoryConfiguration(item), 30)
                printBuffer = printBuffer & vbTab
                printBuffer = printBuffer & ctl.Text
                printBuffer = printBuffer & " "
                printBuffer = printBuffer & formatDataUnit(factoryConfigTypes(item))
            End If
        Next ctl

        ' Entree - Relais
        item = 0
        ' Combos on TabPage3 are counted in Controls order. The first 56 form eight input groups
        ' of seven fields, and every combo after that is a relay line.
        For Each ctl In TabPage3.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Then

                If (item <= 55) Then
                    If (item = 0) Then
                        printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
                        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintInDef")
                        printBuffer = printBuffer & vbNewLine & "************************************************************"
                    End If

                    If (item Mod 7) = 0 Then
                        printBuffer = printBuffer & vbNewLine & "INDEF" & (item \ 7)
                        ' Label numbers are 700, plus ten per group, plus the field. For example,
                        ' item 9 is group 1, field 2, and prints 712 with the delay label.
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 0 & ":" & LocRM.GetString("strPrintIndefFunction"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                    ElseIf (item Mod 7) = 1 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 1 & ":" & LocRM.GetString("strPrintIndefAlarm"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                    ElseIf (item Mod 7) = 2 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 2 & ":" & LocRM.GetString("strPrintIndefDelay"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                    ElseIf (item Mod 7) = 3 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 3 & ":" & LocRM.GetString("strPrintIndefSampling"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                    ElseIf (item Mod 7) = 4 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 4 & ":" & LocRM.GetString("strPrintIndefLatching"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                    ElseIf (item Mod 7) = 5 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 5 & ":" & LocRM.GetString("strPrintIndefConType"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                    ElseIf (item Mod 7) = 6 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((700 + (item \ 7) * 10) + 6 & ":" & LocRM.GetString("strPrintIndefSwiPol"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text
                        ' The extra newline after the seventh field separates one input group from
                        ' the next.
                        printBuffer = printBuffer & vbNewLine
                    End If
                Else
                    If (item = 56) Then
                        printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
                        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintRelDef")
                        printBuffer = printBuffer & vbNewLine & "************************************************************"
                    End If

                    printBuffer = printBuffer & vbNewLine
                    ' Relay labels count up from 800. For example, item 58 prints 802: RELDEF2.
                    printBuffer = printBuffer & formatParameterLabel((800 + item - 56) & ": RELDEF" & (item - 56), 30)
                    printBuffer = printBuffer & vbTab & ctl.Text
                End If
                item = item + 1
            End If
        Next ctl

        printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintSensor")
        printBuffer = printBuffer & vbNewLine & "************************************************************"

        item = 0
        ' TabPage4 text boxes form four blocks of 16, each starting with a heading line. Each
        ' block has its own label base: 900, 920, 940 and 960.
        For Each ctl In TabPage4.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                If item = 0 Then printBuffer = printBuffer & vbNewLine & formatParameterLabel(LocRM.GetString("strCoolantTemp"), 25, " "c)
                If item = 16 Then printBuffer = printBuffer & vbNewLine & formatParameterLabel(LocRM.GetString("strOilTemp"), 25, " "c)
                If item = 32 Then printBuffer = printBuffer & vbNewLine & formatParameterLabel(LocRM.GetString("strOilPress"), 25, " "c)
                ' This heading passes ControlChars.NullChar where the other three headings pass a
                ' space.
                If item = 48 Then printBuffer = printBuffer & vbNewLine & formatParameterLabel(LocRM.GetString("strFuelLevel"), 25, ControlChars.NullChar)

                ' Even positions are resistance values in ohm, and odd positions are the paired
                ' reading with its unit. For example, item 16 prints 920 as a resistance, and item
                ' 17 prints 921 with the oil temperature label and °C.
                If item Mod 2 = 0 Then
                    If item < 16 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((900 + item) & ":" & LocRM.GetString("lblResValue"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " ohm"

                    ElseIf item < 32 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((920 + item - 16) & ":" & LocRM.GetString("lblResValue"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " ohm"
                    ElseIf item < 48 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((940 + item - 32) & ":" & LocRM.GetString("lblResValue"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " ohm"
                    Else
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((960 + item - 48) & ":" & LocRM.GetString("lblResValue"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " ohm"
                    End If
                Else
                    If item < 16 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((900 + item) & ":" & LocRM.GetString("lblCoolantTemp"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " °C"
                    ElseIf item < 32 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((920 + item - 16) & ":" & LocRM.GetString("lblOilTemp"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " °C"
                    ElseIf item < 48 Then
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((940 + item - 32) & ":" & LocRM.GetString("lblOilPress"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " bar"
                    Else
                        printBuffer = printBuffer & vbNewLine & formatParameterLabel((960 + item - 48) & ":" & LocRM.GetString("lblFuelLevel"), 30)
                        printBuffer = printBuffer & vbTab & ctl.Text & " %"
                    End If
                End If
                ' A blank line closes each block, after positions 15, 31, 47 and 63.
                If item Mod 16 = 15 Then printBuffer = printBuffer & vbNewLine
                item = item + 1
            End If
        Next ctl

        printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintOpMode")
        printBuffer = printBuffer & vbNewLine & "************************************************************"

        item = 0
        For Each ctl In TabPage5.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                ' As on the factory page, the index comes from the control name and selects from
                ' operatingMode and operatingModeTypes.
                item = Val(ExtractNumbers(ctl.Name))
                printBuffer = printBuffer & vbNewLine
                printBuffer = printBuffer & formatParameterLabel(operatingMode(item), 30)
                printBuffer = printBuffer & vbTab
                printBuffer = printBuffer & ctl.Text
                printBuffer = printBuffer & " "
                printBuffer = printBuffer & formatDataUnit(operatingModeTypes(item))
            End If
        Next ctl

        printBuffer = printBuffer & vbNewLine & vbNewLine & "************************************************************"
        printBuffer = printBuffer & vbNewLine & LocRM.GetString("strPrintCounter")
        printBuffer = printBuffer & vbNewLine & "************************************************************"

        ' modCounter is reused here as a position counter over every control on TabPage6, of any
        ' type.
        modCounter = 0
        For Each ctl In TabPage6.Controls
            ' Positions 0 to 26 form nine counter lines of three controls each. The first control
            ' gives the label index and text, the second is skipped, and the third is added after
            ' a space.
            If modCounter <= 26 Then
                If modCounter Mod 3 = 0 Then
                    printBuffer = printBuffer & vbNewLine
                    ' For example, position 6 opens a line labelled generalCounters(2), and
                    ' position 8 appends its text to that line.
                    printBuffer = printBuffer & formatParameterLabel(generalCounters(modCounter \ 3), 30)
                    printBuffer = printBuffer & vbTab
                    printBuffer = printBuffer & ctl.Text
                End If
                If modCounter Mod 3 = 2 Then
                    printBuffer = printBuffer & " " & ctl.Text
                End If
                modCounter = modCounter + 1
            Else
                ' From position 27 on, only the first control of each triple prints. The label
                ' uses (modCounter - 26) \ 3, so position 27 prints JOURNAL0 and position 30
                ' prints JOURNAL1.
                If (modCounter - 27) Mod 3 = 0 Then
                    printBuffer = printBuffer & vbNewLine
                    printBuffer = printBuffer & formatParameterLabel("JOURNAL" & (modCounter - 26) \ 3, 30)
                    printBuffer = printBuffer & vbTab
                    ' Each run of ten spaces in the journal text is replaced by a single space.
                    printBuffer = printBuffer & Replace(ctl.Text, "          ", " ")
                End If
                modCounter = modCounter + 1
            End If
        Next ctl


        'Imprime
        printerDialog = New PrintDialog
        ' A new PrinterSettings object is assigned before the dialog is shown.
        printerDialog.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If printerDialog.ShowDialog(Me) = DialogResult.OK Then
            ' The whole report goes to the chosen printer as one string. If the dialog is
            ' cancelled, nothing is printed and the buffer is dropped.
            RawPrinterHelper.SendStringToPrinter(printerDialog.PrinterSettings.PrinterName, printBuffer)
        End If
    End Sub
#End Region

End Class
