' Menu, button and timer handlers for the main form, plus the routines that bring a client gauge
' database up to date from a downloaded default file. updateGaugeParameters rebuilds the database
' in several passes through Temp\temp.xml. It merges gauge definitions line by line, appends the
' default alarm section, inserts a rebuilt parameters block and re-encrypts two fields, then swaps
' the result in and keeps the previous file as ".old". The connect and disconnect buttons drive
' the serial port, modem timers and button states, with closeConnection as the shared teardown. A
' timer trims the report file and then appends live values to it.
Imports System.IO
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



#Region "Subs and Functions"

#Region "Firmware Updating"
    ''' <summary>
    ''' Does nothing unless the downloaded default file exists in TEMP. The output is built in
    ''' Temp\temp.xml in passes: a line merge of gauges, then the alarm section, then the parameters
    ''' block, then re-encryption through a DataSet. Each pass reads the whole temp file before
    ''' recreating it. Only at the end is fileToUpdate renamed to ".old" and the temp file moved
    ''' into its place.
    ''' </summary>
    Private Sub updateGaugeParameters(ByVal fileToUpdate As String)
        Dim tempFileName As String = "Temp\temp.xml"

        If File.Exists("TEMP\J89Y01A.xml") Then
            WriteMessage("Database is being updated", True)
            ' File.OpenWrite does not truncate, so a longer leftover temp file would keep its
            ' trailing bytes after the new text; deleting it first avoids that.
            If File.Exists(tempFileName) Then File.Delete(tempFileName)
            Dim defaultReader As New StreamReader("TEMP\J89Y01A.xml")
            Dim databaseReader As New StreamReader(fileToUpdate)
            Dim tempStream As Stream = File.OpenWrite(tempFileName)
            Dim tempWriter As New StreamWriter(tempStream)
            Dim defaultFileLine, databaseFileLine, role As String

            defaultFileLine = "" 'Stores line read from default XML file
            databaseFileLine = "" 'stores line read from database XML file
            role = ""  'stores whole role definition in the default XML file

            defaultFileLine = defaultReader.ReadLine
            databaseFileLine = databaseReader.ReadLine

            ' Both flags true means a new gauge was being buffered when a line matched the
            ' database. The copying branch then writes default lines until that gauge's closing
            ' tag and clears both flags.
            Dim copyingMatchedGauge, bufferingNewGauge As Boolean

            copyingMatchedGauge = False  'when true, lines read from databse xml will be ignored until end of gauge in default XML file
            bufferingNewGauge = False 'When true, a role is ebing read in default XML file


            ' The loop ends at the end of the default file or at its "<parameters>" line. Database
            ' lines past that point are not copied here; the parameters block is rebuilt
            ' separately below.
            While Not defaultFileLine Is Nothing
                defaultFileLine = defaultFileLine.Trim
                'if end of parameters section is reached, database version does not include it. Hence other gauge definitions will not be present for that client
                If defaultFileLine = "<parameters>" Then Exit While
                ' Once the database file runs out, databaseFileLine becomes "" so the comparisons below
                ' still work and only default lines are produced.
                If Not IsNothing(databaseFileLine) Then databaseFileLine = databaseFileLine.Trim Else databaseFileLine = ""


                ' Both readers advance together, so inside a matched gauge the two files are taken
                ' as aligned line for line. The closing line is still written, because the flags
                ' are cleared before the write.
                If copyingMatchedGauge Then
                    If gaugeEnd(defaultFileLine) Then
                        copyingMatchedGauge = False
                        If bufferingNewGauge Then bufferingNewGauge = False
                    End If
                    If bufferingNewGauge Then
                        tempWriter.WriteLine(defaultFileLine)
                    Else
                        tempWriter.WriteLine(databaseFileLine)
                    End If

                    defaultFileLine = defaultReader.ReadLine
                    databaseFileLine = databaseReader.ReadLine
                Else
                    ' A gauge whose opening line matches the database line exactly (name and
                    ' attributes) keeps the database copy. Any other gauge is new in the
                    ' default file: its lines are buffered in role and written as one block,
                    ' and databaseFileLine is not advanced so the database stays in place.
                    If gaugeBeginning(defaultFileLine) Or bufferingNewGauge Then
                        ' Both lines are trimmed, so indentation differences do not matter, but
                        ' any change in attributes makes the gauge count as new.
                        If defaultFileLine = databaseFileLine Then
                            copyingMatchedGauge = True
                            ' When the database file is exhausted, databaseFileLine is "" and is not
                            ' written as a blank line.
                            If Not bufferingNewGauge Or Not databaseFileLine = "" Then tempWriter.WriteLine(databaseFileLine)
                            defaultFileLine = defaultReader.ReadLine
                            databaseFileLine = databaseReader.ReadLine
                        Else
                            If gaugeEnd(defaultFileLine) Then
                                ' Lines are joined with vbNewLine and the first has no leading
                                ' separator. For example, "<gauge name=...>", "<x/>" and
                                ' "</gauge>" become a three-line block written with one WriteLine.
                                If Not role = "" Then role = role & vbNewLine & defaultFileLine Else role = role & defaultFileLine
                                If bufferingNewGauge Then bufferingNewGauge = False
                                tempWriter.WriteLine(role)
                                role = ""
                                defaultFileLine = defaultReader.ReadLine
                            Else
                                If Not role = "" Then role = role & vbNewLine & defaultFileLine Else role = role & defaultFileLine
                                defaultFileLine = defaultReader.ReadLine
                                bufferingNewGauge = True
                            End If
                        End If
                    Else
                        ' "</gauges>" is dropped here because the closing tag is added again after
                        ' the alarm section at the next pass. Empty lines, including the "" used
                        ' once the database runs out, are not written.
                        If Not databaseFileLine = "</gauges>" And Not databaseFileLine = "" Then tempWriter.WriteLine(databaseFileLine)
                        defaultFileLine = defaultReader.ReadLine
                        databaseFileLine = databaseReader.ReadLine
                    End If
                End If
            End While

            defaultReader.Close()
            databaseReader.Close()
            tempWriter.Close()

            Dim tr1, tr2 As TextReader

            tr1 = File.OpenText("TEMP\J89Y01A.xml")
            Dim defaultString As String = tr1.ReadToEnd
            tr1.Close()
            tr2 = File.OpenText(tempFileName)
            Dim tempFileContents As String = tr2.ReadToEnd
            tr2.Close()
            Dim firstIndex, alarmLength As Long

            firstIndex = 0
            alarmLength = 0

            ' CreateText overwrites the temp file, which is safe only because its whole contents
            ' were read into tempFileContents just above.
            Dim tw As TextWriter = File.CreateText(tempFileName)

            ' InStr is 1-based and returns 0 when the tag is missing, which the test below uses to
            ' choose the branch.
            firstIndex = InStr(defaultString, "<alarmdefinitions>")
            ' 9 is the length of "</gauges>". Mid takes a length, not an end position: with
            ' the tag at 500 and "</gauges>" at 900, it copies the 409 characters from 500
            ' up to and including "</gauges>".
            alarmLength = InStr(defaultString, "</gauges>") + 9 - firstIndex
            ' Without an alarm section in the default file, only "</gauges>" is appended. The temp
            ' file then has no "<alarmdefinitions>" tag for the Replace below, so no parameters
            ' block is inserted.
            If firstIndex > 0 Then
                tempFileContents += Mid(defaultString, firstIndex, alarmLength)
            Else
                tempFileContents += "</gauges>"
            End If


            tw.Write(tempFileContents)
            tw.Flush()
            tw.Close()

            Dim i As Integer

            Dim line() As String
            ' When a table has rows, ReDim Preserve resizes each array to that table's column
            ' count. The starting bound of 1000 only survives when no rows were read.
            ReDim line(1000)
            Dim clientLine() As String
            ReDim clientLine(1000)
            Dim dsDefaultParam As New DataSet
            dsDefaultParam.ReadXml("TEMP\J89Y01A.xml")

            Dim tblDefaultParam As DataTable = dsDefaultParam.Tables("parameters")
            Dim allRowsFilter As String = ""
            ' An empty filter string makes Select return every row.
            Dim rlsDefault() As DataRow = tblDefaultParam.Select(allRowsFilter)

            Dim dr As DataRow
            If rlsDefault.Length >= 1 Then
                ' With several rows, each row overwrites the same slots, so only the last row's
                ' values remain in line.
                For Each dr In rlsDefault
                    For i = 0 To dr.Table.Columns.Count - 1
                        ReDim Preserve line(i)
                        ' These two columns are stored encrypted. They are decrypted into the text
                        ' block here and encrypted again once the rebuilt file is reloaded, so
                        ' they end up encrypted once and not twice.
                        If dr.Table.Columns(i).ColumnName = "networkpassword" Or dr.Table.Columns(i).ColumnName = "companyid" Then
                            line(i) = "<" & dr.Table.Columns(i).ColumnName & ">" & getDecrypted(CStr(dr(i))) & "</" & dr.Table.Columns(i).ColumnName & ">"
                        Else
                            line(i) = "<" & dr.Table.Columns(i).ColumnName & ">" & dr(i) & "</" & dr.Table.Columns(i).ColumnName & ">"
                        End If

                    Next
                Next
            End If
            dsDefaultParam.Clear()
            dsDefaultParam = Nothing

            Dim dsClientParam As New DataSet
            dsClientParam.ReadXml(fileToUpdate)

            Dim tblClientParam As DataTable = dsClientParam.Tables("parameters")
            Dim rlsClient() As DataRow = tblClientParam.Select(allRowsFilter)

            If rlsClient.Length >= 1 Then
                i = 0
                ' Same conversion as for the default file, into clientLine. Tags are written with
                ' the column name and the row value as text.
                For Each dr In rlsClient
                    For i = 0 To dr.Table.Columns.Count - 1
                        ReDim Preserve clientLine(i)
                        If dr.Table.Columns(i).ColumnName = "networkpassword" Or dr.Table.Columns(i).ColumnName = "companyid" Then
                            clientLine(i) = "<" & dr.Table.Columns(i).ColumnName & ">" & getDecrypted(CStr(dr(i))) & "</" & dr.Table.Columns(i).ColumnName & ">"
                        Else
                            clientLine(i) = "<" & dr.Table.Columns(i).ColumnName & ">" & dr(i) & "</" & dr.Table.Columns(i).ColumnName & ">"
                        End If
                    Next

                Next
            End If
            dsClientParam.Clear()
            dsClientParam = Nothing


            Dim fileContents As String
            fileContents = ""
            ' Columns are paired by position, not by name. A client entry is kept unless its tag
            ' text contains "version", in which case the default entry at the same index is used.
            ' Example: client (a, version, b) and default (a, version, b, c) give client a,
            ' default version and client b here, and default c is added by the next loop.
            For i = LBound(line) To UBound(clientLine)
                If fileContents <> "" Then fileContents = fileContents & vbNewLine
                If InStr(clientLine(i), "version") < 1 Then
                    fileContents = fileContents & clientLine(i)
                Else
                    fileContents = fileContents & line(i)
                End If
            Next

            ' Adds default-only trailing columns. The loop runs zero times when the default has no
            ' more columns than the client.
            For i = UBound(clientLine) + 1 To UBound(line)
                If fileContents <> "" Then fileContents = fileContents & vbNewLine
                fileContents = fileContents & line(i)
            Next
            ' The block ends with "<alarmdefinitions>" because it replaces that tag below. This
            ' puts the tag back right after "</parameters>".
            fileContents = "<parameters>" & vbNewLine & fileContents & vbNewLine + "</parameters>" & vbNewLine & "<alarmdefinitions>"

            tr2 = File.OpenText(tempFileName)
            tempFileContents = tr2.ReadToEnd
            tr2.Close()

            tw = File.CreateText(tempFileName)

            ' Replace substitutes every occurrence of the tag, not just the first.
            tempFileContents = Replace(tempFileContents, "<alarmdefinitions>", fileContents)

            tw.Write(tempFileContents)
            tw.Flush()
            tw.Close()
            '                                            ^ find this  ^ replace with this ^ in tempfileContents

            Dim ds As New DataSet
            ' Reloading through a DataSet lets the two fields be set by name. WriteXml then
            ' rewrites the whole file in the DataSet's own layout.
            ds.ReadXml(tempFileName)

            Dim tblParameters As DataTable = ds.Tables("parameters")
            Dim rls() As DataRow = tblParameters.Select("")

            ' Only the first parameters row is re-encrypted, and the file is written back only
            ' when such a row exists.
            If rls.Length >= 1 Then
                dr = rls(0)
                dr("networkpassword") = getEncrypted(CStr(dr("networkpassword")))
                dr("companyid") = getEncrypted(CStr(dr("companyid")))

                ds.AcceptChanges()

                ds.WriteXml(tempFileName)
            End If

            ds.Clear()
            ds = Nothing

            ' File.Move throws when the destination exists, so any older backup is removed before
            ' the current file becomes ".old" and the temp file takes its name.
            If File.Exists(fileToUpdate & ".old") Then File.Delete(fileToUpdate & ".old")
            File.Move(fileToUpdate, fileToUpdate & ".old")
            File.Move(tempFileName, fileToUpdate)

            WriteMessage("Database update finished!", True)
        End If

    End Sub

    ''' <summary>
    ''' Matches the substring anywhere in the line. "&lt;gauges&gt;" does not match, since the
    ''' pattern needs the space and "name=". When there is no match, the function ends without
    ''' Return and yields False.
    ''' </summary>
    Private Function gaugeBeginning(ByVal lineRead As String) As Boolean
        If InStr(lineRead, "<gauge name=") > 0 Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' "&lt;/gauges&gt;" does not contain "&lt;/gauge&gt;", because the "s" comes before the
    ''' "&gt;", so only single gauge closings count.
    ''' </summary>
    Private Function gaugeEnd(ByVal lineRead As String) As Boolean
        If InStr(lineRead, "</gauge>") > 0 Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads the second table (index 1) of the downloaded default file and returns the "version" of
    ''' its last row. It returns "0" when the file is missing. With On Error Resume Next, a failing
    ''' step such as a missing table or column is skipped, and the last value assigned is returned.
    ''' </summary>
    Private Function getNewDatabaseVersion() As String
        Dim ds As DataSet
        Dim currentVersion As String = 0

        On Error Resume Next
        ds = New DataSet
        If File.Exists("Temp\J89Y01A.xml") Then
            ds.ReadXml("Temp\J89Y01A.xml")

            Dim tblParameters As DataTable = ds.Tables(1)
            Dim rls() As DataRow = tblParameters.Select("1=1")

            If rls.Length >= 1 Then
                Dim dr As DataRow
                For Each dr In rls
                    currentVersion = dr("version")
                Next
            End If

            ds.Clear()
            ds = Nothing
        End If
        Return currentVersion
    End Function

    ''' <summary>
    ''' Sets the "version" column of every row in the second table of the local file to swVersion2
    ''' with commas turned into periods, for example "1,2,3" becomes "1.2.3", and saves the file.
    ''' Nothing is written when that table has no rows.
    ''' </summary>
    Private Sub updateSWVersion()
        Dim ds As New DataSet

        If File.Exists("J89Y01A.xml") Then
            ds.ReadXml("J89Y01A.xml")

            Dim tblVersion As DataTable = ds.Tables(1)
            Dim rls() As DataRow = tblVersion.Select("1=1")

            If rls.Length >= 1 Then
                Dim dr As DataRow
                For Each dr In rls
                    dr("version") = Replace(swVersion2, ",", ".")
                Next
                ds.AcceptChanges()
                ds.WriteXml("J89Y01A.xml")
            End If

            ds.Clear()
            ds = Nothing
        End If

    End Sub
#End Region

#Region "Initialization/Termination"
    ''' <summary>
    ''' Exit is refused while the serial port is open. Otherwise the web connection is torn down
    ''' first, then the sockets are closed, then the form.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If SerialPortOne.IsOpen Then
            MsgBox(LocRM.GetString("strMustDisconnect"))
        Else
            ' Repeats while serverId is non-zero and internetComputerName is empty. It ends only
            ' once disconnectFromWebServer changes one of them.
            Do While Not serverId = 0 AndAlso internetComputerName = ""  '//Wait for disconnection from web server if connected.
                disconnectFromWebServer()
            Loop

            If SerialPortOne.IsOpen Then SerialPortOne.Close()
            socket.Close()
            server.Close()
            Me.Close()
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.WindowState = FormWindowState.Normal
        ' Under Mono the window stays iconic until it is activated.
        Me.Activate()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Dim helpAboutForm As New frmAbout
        helpAboutForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any exception from checkForUpdates is reported to the user as a web server connection error.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Try
            checkForUpdates()
        Catch ex As Exception
            MsgBox(LocRM.GetString("errWebServerConErr"))
        End Try
    End Sub

#End Region

#Region "Buttonların Kontrol İşlemleri"

#Region "Bilgisayar-Yazılım Bağlantı"
    ''' <summary>
    ''' Local mode opens the port, enables the gauge and start buttons, records "s_con" in the
    ''' registry and enables the command buttons. Modem mode sets the download timer to 500 ms
    ''' before opening the port and enables the modem group instead. Either path stops early if the
    ''' port did not open.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If btnLocal.Checked Then
            openPort()
            ' openPort has told the user when the port did not open; nothing is shown as connected.
            If Not SerialPortOne.IsOpen Then Exit Sub

            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
            btGaugePositioning.Enabled = True
            btnStartSoftware.Enabled = True
            btnLocal.Enabled = True
            btnModem.Enabled = False

            Dim oReg As RegistryKey
            'Local machine registry
            oReg = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
            oReg.SetValue("s_con", True)
            oReg.Close()
            commandButtonsState(True)
        ElseIf btnModem.Checked Then

            tmrDownloadSW.Interval = 500
            openPort()
            If Not SerialPortOne.IsOpen Then Exit Sub
            connectedToRemoteComputer = True 'modified in open port
            grpModem.Enabled = True
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
            btnLocal.Enabled = False
            btnModem.Enabled = True

            DateTimePicker1.Enabled = False
            sbpComNo.Text = LocRM.GetString("strConnected") & " : " & tempItemDataPort.Name
        End If
    End Sub

    Private Sub btnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocal.CheckedChanged
        frmMainLocal = btnLocal.Checked
    End Sub

    ''' <summary>
    ''' The modem group is usable only while modem mode is selected.
    ''' </summary>
    Private Sub btnModem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModem.CheckedChanged
        frmMainModem = btnModem.Checked
        grpModem.Enabled = btnModem.Checked
    End Sub

    ''' <summary>
    ''' The branch depends on modemAcildi. Both branches close the connection, stop the modem
    ''' send/receive timer and reset the modem counters. The second branch also runs closeNokta,
    ''' stops the modem calling timer, resets its periodic counters and restarts the internet modem
    ''' timer. Any exception is swallowed, so a failure part way leaves the later steps undone.
    ''' </summary>
    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        Try
            If Not modemAcildi Then
                firmWareDownloadEdiyor = False

                closeConnection()
                tmrReceiveSendModem.Stop()
                tmrReceiveSendModem.Enabled = False

                modemTimeout = 0
                modemSayaci = 0
                modemSayaciMantiksal = False
                modemAcildi = False
                modFunctions.comAcildi = False

                If btnModem.Checked Then
                    grpModem.Enabled = True
                    txtMainTel.Enabled = True
                    btnCall.Enabled = True
                End If
            Else
                modemAcildi = False
                closeNokta()
                closeConnection()
                tmrReceiveSendModem.Stop()
                tmrReceiveSendModem.Enabled = False

                modemTimeout = 0
                modemSayaci = 0
                modemSayaciMantiksal = False
                modemAcildi = False
                modFunctions.comAcildi = False

                tmrCallModems.Stop()
                tmrCallModems.Enabled = False


                tmrCallModemShouldCont = False
                peryodikCount = 0
                callModemsTimeOut = 0

                tmrInternetModem.Enabled = True
                tmrInternetModem.Start()

                If btnModem.Checked Then
                    grpModem.Enabled = True
                    txtMainTel.Enabled = True
                    btnCall.Enabled = True
                    btnKaydet.Enabled = True
                    btnDailyStop.Enabled = False

                End If
            End If

            btGaugePositioning.Enabled = True
            btnStartSoftware.Enabled = False

            commandButtonsState(False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared teardown: clears the download flag, closes the port, stops the data timers and resets
    ''' the progress bar. It puts the buttons in the disconnected state and restarts the internet
    ''' modem timer.
    ''' </summary>
    Private Sub closeConnection()
        firmWareDownloadEdiyor = False
        closePort()
        tmrDownloadSW.Enabled = False
        tmrRecieveData.Enabled = False
        ProgressBar1.Value = 0
        btnDisconnect.Enabled = False
        btnConnect.Enabled = True
        grpModem.Enabled = False
        btnLocal.Enabled = True
        btnModem.Enabled = True
        btnStartSoftware.Enabled = False
        tmrRecieveData.Enabled = False

        tmrRS232.Stop()
        tmrRS232.Enabled = False
        tmrInternetModem.Enabled = True
        tmrInternetModem.Start()
        commandButtonsState(False)
    End Sub

    Private Sub btnGaugeConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGaugeConfig.Click
        Dim frmGaugeSettings As New frmGaugeSettings
        frmGaugeSettings.ShowDialog()
    End Sub
#End Region
#Region "Grafik Kontrolü"
    Private Sub btnGaugeSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGaugeSelection.Click
        Dim frmGaugeSelect1 As New frmGaugeSelect
        frmGaugeSelect1.ShowDialog()
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' The button stays disabled while the dialog is open. Afterwards, exactly one of the two save
    ''' flags being set selects device or file saving; both or neither do nothing. The save step is
    ''' skipped while tmrCallModems runs, but the flags are cleared in every case.
    ''' </summary>
    Private Sub btnParamSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParamSettings.Click
        btnParamSettings.Enabled = False
        newForm.ShowDialog()
        btnParamSettings.Enabled = True
        If Not tmrCallModems.Enabled Then
            If saveParametersToDevice And Not saveParametersToFile Then
                saveToDevice()
            ElseIf Not saveParametersToDevice And saveParametersToFile Then
                If saveToFile() Then
                    LocRM.GetString("strFiles")
                    MsgBox(LocRM.GetString("strMainSaved"))
                Else
                    MsgBox(LocRM.GetString("strMainNotSaved"))
                End If
            End If
        End If

        saveParametersToDevice = False
        saveParametersToFile = False

    End Sub


    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        chartForm = New frmReportSelect
        chartForm.ShowDialog()
    End Sub

    Private Sub btnLoadSharing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadSharing.Click
        Dim frmGraph As New frmGraph
        frmGraph.ShowDialog()
    End Sub

    ''' <summary>
    ''' showGaugesInDesignMode is True only while the form is created and shown, then reset. Nothing
    ''' opens while isGaugeFromOpen is set.
    ''' </summary>
    Private Sub btGaugePositioning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGaugePositioning.Click
        If Not isGaugeFromOpen Then
            showGaugesInDesignMode = True
            Dim frmShowGauges1 As New frmShowGauges
            frmShowGauges1.Visible = True
            showGaugesInDesignMode = False
            gaugeForm = frmShowGauges1
        End If
    End Sub

    Private Sub btnProgramSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramSettings.Click
        Try
            Dim programSettingsFrm As New frmSettings
            programSettingsFrm.ShowDialog()

            ' When the settings dialog leaves saveOptions set, the main form is closed. Any
            ' exception is swallowed.
            If saveOptions Then
                mainForm.Close()
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the gauge form in run mode. GC.Collect runs before and after, and the local reference
    ''' is dropped so only gaugeForm holds the form.
    ''' </summary>
    Private Sub btnStartSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSoftware.Click
        GC.Collect()
        If Not isGaugeFromOpen Then
            showGaugesInDesignMode = False
            Dim frmShowGauges1 As New frmShowGauges
            frmShowGauges1.Visible = True
            gaugeForm = frmShowGauges1
            frmShowGauges1 = Nothing
            GC.Collect()
        End If
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        ' Mono's shell open on Linux never reaches its xdg-open fallback, so the opener is named there.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "RAINBOW705.CHM") : Exit Sub
        Process.Start("RAINBOW705.CHM")
    End Sub

    ''' <summary>
    ''' The FileInfo is rebuilt on each pass because FileInfo caches Length. The loop repeats
    ''' reduceReportFileSize until the file is at most maxDataSize, then logs once. It ends only
    ''' when a reduction brings the size down far enough.
    ''' </summary>
    Private Sub tmrLogXML_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrLogXML.Elapsed
        If File.Exists("reports/report.txt") Then
            Dim reportFileInfo As FileInfo
            While True
                reportFileInfo = New FileInfo("reports/report.txt")
                If reportFileInfo.Length <= maxDataSize Then
                    logData()
                    Exit While
                Else
                    reduceReportFileSize()
                End If
            End While
            reportFileInfo = Nothing
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        activeChildForm = New frmModemEkle()
        activeChildForm.ShowDialog()
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        lstNoktalar.Items.Clear()
        lstNoktalar.Visible = True
        lstGelenAramalar.Visible = False
        lstNoktalar.BringToFront()
        listele()
    End Sub

    ''' <summary>
    ''' The assigned value is not used. Each set writes the numbers 1, 2 and 3, converted to text,
    ''' into the three boxes.
    ''' </summary>
    Friend WriteOnly Property _textBox() As String
        Set(ByVal value As String)
            txtMerkez.Text = 1
            txtMainAlan.Text = 2
            txtMainTel.Text = 3
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Fills the edit fields from sub-items 2 to 18 of the row at secilen, with the second GSM
    ''' number taken from the sub-item at MAX_FAIL. A check box is ticked only when its cell text is
    ''' exactly "True".
    ''' </summary>
    Private Sub DeğiştirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeğiştirToolStripMenuItem.Click
        grpChanges.Visible = True
        txtSehir.Text = lstNoktalar.Items(secilen).SubItems(2).Text
        txtAlan.Text = lstNoktalar.Items(secilen).SubItems(3).Text
        txtSeri.Text = lstNoktalar.Items(secilen).SubItems(4).Text
        txtSiteID.Text = lstNoktalar.Items(secilen).SubItems(5).Text
        txtTel.Text = lstNoktalar.Items(secilen).SubItems(6).Text
        txtModel.Text = lstNoktalar.Items(secilen).SubItems(7).Text
        txtKurulus.Text = lstNoktalar.Items(secilen).SubItems(8).Text
        txtSantral.Text = lstNoktalar.Items(secilen).SubItems(9).Text
        txtAciklama.Text = lstNoktalar.Items(secilen).SubItems(10).Text
        txtDurum.Text = lstNoktalar.Items(secilen).SubItems(11).Text

        If lstNoktalar.Items(secilen).SubItems(12).Text = "True" Then
            chkPeryodik.Checked = True
        Else
            chkPeryodik.Checked = False
        End If

        txtGSM1.Text = lstNoktalar.Items(secilen).SubItems(13).Text

        If lstNoktalar.Items(secilen).SubItems(14).Text = "True" Then
            chkGSM1.Checked = True
        Else
            chkGSM1.Checked = False
        End If

        txtGSM2.Text = lstNoktalar.Items(secilen).SubItems(MAX_FAIL).Text
        If lstNoktalar.Items(secilen).SubItems(16).Text = "True" Then
            chkGSM2.Checked = True
        Else
            chkGSM2.Checked = False
        End If

        txtGSM3.Text = lstNoktalar.Items(secilen).SubItems(17).Text
        If lstNoktalar.Items(secilen).SubItems(18).Text = "True" Then
            chkGSM3.Checked = True
        Else
            chkGSM3.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Appends the live values to reports\report.txt, one row per gauge of gaugeVariables (gauge
    ''' name to modFunctions variable): data_name|data_value|data_date, the value in invariant
    ''' form (Str), the date as yyyyMMddHHmmss; rows end in vbNewLine, which reduceReportFileSize cuts at.
    ''' </summary>
    Private Sub logData()
        Dim sw As StreamWriter = File.AppendText(reportFile)
        ' One timestamp is taken before the loop, so all rows of a single call share the same
        ' date.
        Dim dateStr As String = Format(Now, "yyyyMMddHHmmss")
        For Each key In gaugeVariables.Keys
            ' Keys for which liveValueField returns Nothing produce no row.
            Dim fld As Reflection.FieldInfo = liveValueField(key)
            ' GetValue(Nothing) reads a Shared field, so no instance is needed.
            If Not fld Is Nothing Then sw.Write(key & "|" & Trim(Str(fld.GetValue(Nothing))) & "|" & dateStr & vbNewLine)
        Next
        sw.Close()
    End Sub

End Class
