' Lists stations and daily call reports in two ListViews, edits and deletes station records in
' BASELIST.xml, and places and answers modem calls over SerialPortOne with AT commands.
' btnCall_Click dials and starts tmrReceiveSendModem, whose ticks wait for CONNECT, open the data
' link or give up after 40 ticks. tmrCallModems chains these calls into a round over the flagged
' stations, and closeNokta records each result and hangs up. Incoming calls run through
' tmrReceiveAlarmModem. All of these share form fields such as modemAcildi, modemSayaci,
' callModemsTimeOut, isDeviceConnected and deviceYear, and hangUp must reset them before the next
' call starts.
Imports System.Threading
Imports System.IO
Imports System.Xml
Imports System.Data
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills lstNoktalar from BASELIST.xml, or from the outgoing report of the picker's day when
    ''' the archive box is checked. It does not clear the list, so callers clear it first. Any
    ''' exception while loading or parsing shows the FileNotFound message.
    ''' </summary>
    Public Sub listele()
        Try
            Dim xmlDoc As XmlDocument = New XmlDocument
            If Not ChkBoxArsiv.Checked Then
                xmlDoc.Load(Application.StartupPath & "\BASELIST.xml")
            Else
                ' Day and month are padded to two digits so the name matches the yyyyMMdd form
                ' closeNokta writes; day 5 of month 3 becomes 05 and 03. The year pad applies only
                ' to years 1 to 9.
                Dim gun As String = DateTimePicker1.Value.Day.ToString
                Dim ay As String = DateTimePicker1.Value.Month.ToString
                Dim yil As String = DateTimePicker1.Value.Year.ToString
                If gun.Length = 1 Then
                    gun = "0" & gun
                End If
                If ay.Length = 1 Then
                    ay = "0" & ay
                End If
                If yil.Length = 1 Then
                    yil = "0" & yil
                End If
                If File.Exists(Application.StartupPath & "\reports\OUTGOING\OG" & yil & ay & gun & ".xml") Then
                    xmlDoc.Load(Application.StartupPath & "\reports\OUTGOING\OG" & yil & ay & gun & ".xml")
                Else
                    MsgBox(LocRM.GetString("FileNotFound"), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If

            Dim rootNode As XmlElement = xmlDoc.DocumentElement
            Dim node1 As XmlNode = rootNode.FirstChild
            Dim rowText = GetAttributesAndNames(node1)
            Dim bolunen() = rowText.Split("|")
            Dim node As XmlNode
            ' Every child of the root becomes a row, the first one included. Each row's fields
            ' arrive joined by '|' from GetAttributeAndNameValues and are split back apart.
            For Each node In rootNode.ChildNodes 'node1 = baslık
                rowText = GetAttributeAndNameValues(node)
                Dim eleman() = rowText.Split("|")
                Dim itm, sitm
                If eleman.Length > 0 Then
                    ' The first field is the item text and the rest become subitems. Tag is the
                    ' second field, which btnTamam_Click and the delete menu compare with the
                    ' record's number. With a single field the loop never runs and Tag stays
                    ' unset.
                    itm = New ListViewItem(eleman(0))
                    For i As Integer = 1 To eleman.Length - 1
                        sitm = New ListViewItem.ListViewSubItem(itm, eleman(i))
                        itm.SubItems.Add(sitm)
                        itm.Tag = eleman(1)
                        ' A field equal to one of the four durum strings closeNokta writes picks
                        ' the colour. A later matching field overrides an earlier one.
                        If eleman(i) = "Alarm !" Then
                            itm.ForeColor = Color.Red
                        ElseIf eleman(i) = "Normal" Then
                            itm.ForeColor = Color.Green
                        ElseIf eleman(i) = "Modem Error" Then
                            itm.ForeColor = Color.DarkGoldenrod
                        ElseIf eleman(i) = "Device Error" Then
                            itm.ForeColor = Color.OrangeRed
                        End If
                    Next
                    lstNoktalar.Items.Add(itm)
                End If
            Next node
            For Each colm As ColumnHeader In lstNoktalar.Columns
                ' A width of -2 asks the ListView to size each column automatically, so widths
                ' follow whatever file was just loaded.
                colm.Width = -2
            Next
        Catch ex As Exception
            MsgBox(LocRM.GetString("FileNotFound"), MsgBoxStyle.OkOnly)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Loads today's incoming report, or the picker's day when the archive box is checked, into
    ''' lstGelenAramalar. A missing file shows a message. Errors after that point are swallowed,
    ''' leaving whatever rows were already added.
    ''' </summary>
    Private Sub listeleGelenler()
        Try
            Dim xmlDoc As XmlDocument = New XmlDocument
            If Not ChkBoxArsiv.Checked Then
                ' Padding matches the yyyyMMdd name that tmrReceiveAlarmModem_Tick saves.
                Dim gun As String = Now.Day.ToString
                Dim ay As String = Now.Month.ToString
                Dim yil As String = Now.Year.ToString
                If gun.Length = 1 Then
                    gun = "0" & gun
                End If
                If ay.Length = 1 Then
                    ay = "0" & ay
                End If
                If yil.Length = 1 Then
                    yil = "0" & yil
                End If
                If File.Exists(Application.StartupPath & "\Reports\INCOMING\RECEIVE" & yil & ay & gun & ".xml") Then
                    xmlDoc.Load(Application.StartupPath & "\Reports\INCOMING\RECEIVE" & yil & ay & gun & ".xml")
                Else
                    MsgBox(LocRM.GetString("FileNotFound"), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Else
                Dim gun As String = DateTimePicker1.Value.Day.ToString
                Dim ay As String = DateTimePicker1.Value.Month.ToString
                Dim yil As String = DateTimePicker1.Value.Year.ToString
                If gun.Length = 1 Then
                    gun = "0" & gun
                End If
                If ay.Length = 1 Then
                    ay = "0" & ay
                End If
                If yil.Length = 1 Then
                    yil = "0" & yil
                End If
                If File.Exists(Application.StartupPath & "\Reports\INCOMING\RECEIVE" & yil & ay & gun & ".xml") Then
                    xmlDoc.Load(Application.StartupPath & "\Reports\INCOMING\RECEIVE" & yil & ay & gun & ".xml")
                Else
                    MsgBox(LocRM.GetString("FileNotFound"), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If

            Dim rootNode As XmlElement = xmlDoc.DocumentElement
            Dim node1 As XmlNode = rootNode.FirstChild
            Dim rowText = GetAttributesAndNames(node1)
            Dim bolunen() = rowText.Split("|")
            Dim node As XmlNode
            For Each node In rootNode.ChildNodes
                rowText = GetAttributeAndNameValues(node)
                Dim eleman() = rowText.Split("|")
                Dim itm, sitm
                If eleman.Length > 0 Then
                    itm = New ListViewItem(eleman(0))
                    For i As Integer = 1 To eleman.Length - 1
                        sitm = New ListViewItem.ListViewSubItem(itm, eleman(i))
                        itm.SubItems.Add(sitm)
                        ' Tag is set as in listele, though nothing in this file reads it for
                        ' incoming rows.
                        itm.Tag = eleman(1)
                    Next
                    lstGelenAramalar.Items.Add(itm)
                End If
            Next node
            For Each colm As ColumnHeader In lstGelenAramalar.Columns
                colm.Width = -2
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lstNoktalar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNoktalar.SelectedIndexChanged
        ' Scans every item, so secilen ends as the index of the last selected one. With nothing
        ' selected it keeps its earlier value, which btnTamam_Click and the double-click still
        ' use.
        For IndexI As Integer = 0 To lstNoktalar.Items.Count - 1
            If lstNoktalar.Items(IndexI).Selected Then
                secilen = IndexI
            End If
        Next
    End Sub

    Sub lstNoktalar_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNoktalar.DoubleClick
        For IndexI As Integer = 0 To lstNoktalar.Items.Count - 1
            If lstNoktalar.Items(IndexI).Selected Then
                secilen = IndexI
            End If
        Next
        ' Subitems 2, 3 and 6 are taken by position, so the field order of the listed rows decides
        ' what becomes centre, area and phone.
        updateProgramParameters(lstNoktalar.Items(secilen).SubItems(2).Text, lstNoktalar.Items(secilen).SubItems(3).Text, lstNoktalar.Items(secilen).SubItems(6).Text)
    End Sub
    ''' <summary>
    ''' Opens J89Y01A.xml by a relative path, so it resolves against the current directory, not
    ''' StartupPath. It writes the chosen station into every row of the second table and into the
    ''' call text boxes. The file must yield at least two tables. If the file is missing, nothing
    ''' changes, text boxes included.
    ''' </summary>
    Private Sub updateProgramParameters(ByVal merkez As String, ByVal alan As String, ByVal tel As String)
        Dim tmpDS As New DataSet
        If System.IO.File.Exists("J89Y01A.xml") Then
            tmpDS.ReadXml("J89Y01A.xml")
            Dim ArrayDR As DataRow()
            Dim TmpDR As DataRow
            Dim TmpDT As DataTable
            TmpDT = tmpDS.Tables(1)

            ' The always-true filter returns every row of the table.
            ArrayDR = TmpDT.Select("1=1")

            If ArrayDR.Length >= 1 Then
                For Each TmpDR In ArrayDR
                    TmpDR("merkez") = merkez
                    TmpDR("alan") = alan
                    TmpDR("tel") = tel
                    txtMerkez.Text = merkez
                    txtMainAlan.Text = alan
                    txtMainTel.Text = tel
                Next
                tmpDS.AcceptChanges()
                tmpDS.WriteXml("J89Y01A.xml")
            End If
            tmpDS.Clear()
            tmpDS = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves the daily call time and the periodic flag into every row of the same settings table.
    ''' It also copies the combo texts into modemRutinAraSaat and modemRutinAraDakika.
    ''' </summary>
    Private Sub updateProgramParametersSaat()
        Dim tmpDS As New DataSet
        If System.IO.File.Exists("J89Y01A.xml") Then
            tmpDS.ReadXml("J89Y01A.xml")
            Dim ArrayDR As DataRow()
            Dim TmpDR As DataRow
            Dim TmpDT As DataTable
            TmpDT = tmpDS.Tables(1)

            ArrayDR = TmpDT.Select("1=1")

            If ArrayDR.Length >= 1 Then
                For Each TmpDR In ArrayDR
                    modemRutinAraSaat = cmbSaat.Text
                    modemRutinAraDakika = cmbDakika.Text
                    ' For example, combo texts 08 and 30 are stored as 08:30.
                    TmpDR("saat") = cmbSaat.Text & ":" & cmbDakika.Text
                    If chkMainPeryodik.Checked Then
                        TmpDR("peryodikAra") = "True"
                    Else
                        TmpDR("peryodikAra") = "False"
                    End If
                Next
                tmpDS.AcceptChanges()
                tmpDS.WriteXml("J89Y01A.xml")
            End If
            tmpDS.Clear()
            tmpDS = Nothing
        End If
    End Sub

    Private Sub btnIptal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIptal.Click
        grpChanges.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the edit panel into the matching BASELIST.xml record. Every text box except SiteID and
    ''' durum must be non-empty.
    ''' </summary>
    Private Sub btnTamam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTamam.Click
        Try
            Dim MyDs As New DataSet
            Dim i As Integer
            MyDs.ReadXml(Application.StartupPath & "\BASELIST.xml")
            ' Booleans start False, so only a filled box turns its flag True. peryodik here means
            ' all required boxes are filled, not the station's periodic setting.
            Dim sehir, alan, seri, Tel, model, peryodik, gsm1no, gsm2no, gsm3no, kurulus, santral, aciklama As Boolean
            If txtSehir.Text <> "" Then
                sehir = True
            End If
            If txtAlan.Text <> "" Then
                alan = True
            End If
            If txtSeri.Text <> "" Then
                seri = True
            End If
            If txtTel.Text <> "" Then
                Tel = True
            End If
            If txtModel.Text <> "" Then
                model = True
            End If
            If txtKurulus.Text <> "" Then
                kurulus = True
            End If
            If txtSantral.Text <> "" Then
                santral = True
            End If
            If txtAciklama.Text <> "" Then
                aciklama = True
            End If
            If txtGSM1.Text <> "" Then
                gsm1no = True
            End If
            If txtGSM2.Text <> "" Then
                gsm2no = True
            End If
            If txtGSM3.Text <> "" Then
                gsm3no = True
            End If
            ' All eleven flags must be True. With only txtGSM3 empty, peryodik stays False and the
            ' fill-all message appears.
            If sehir = True And alan = True And seri = True And Tel = True And model = True And kurulus = True And santral = True And aciklama = True And gsm1no = True And gsm2no = True Then
                If gsm3no = True Then
                    peryodik = True
                End If
            End If
            If peryodik Then
                If MyDs.Tables(0).Rows.Count > 0 Then
                    For i = 0 To MyDs.Tables(0).Rows.Count - 1
                        ' Compares the record's No with the Tag listele took from the row's second
                        ' field. Every matching record is overwritten, and secilen must point at
                        ' the edited item.
                        If MyDs.Tables(0).Rows(i)("No") = lstNoktalar.Items(secilen).Tag Then
                            MyDs.Tables(0).Rows(i)("sehir") = txtSehir.Text
                            MyDs.Tables(0).Rows(i)("alan") = txtAlan.Text
                            MyDs.Tables(0).Rows(i)("seri") = txtSeri.Text
                            MyDs.Tables(0).Rows(i)("SiteID") = txtSiteID.Text
                            MyDs.Tables(0).Rows(i)("tel") = txtTel.Text
                            MyDs.Tables(0).Rows(i)("model") = txtModel.Text
                            MyDs.Tables(0).Rows(i)("kurulus") = txtKurulus.Text
                            MyDs.Tables(0).Rows(i)("santral") = txtSantral.Text
                            MyDs.Tables(0).Rows(i)("aciklama") = txtAciklama.Text
                            MyDs.Tables(0).Rows(i)("durum") = txtDurum.Text
                            If chkPeryodik.Checked Then
                                MyDs.Tables(0).Rows(i)("peryodikAra") = "True"
                            Else
                                MyDs.Tables(0).Rows(i)("peryodikAra") = "False"
                            End If
                            MyDs.Tables(0).Rows(i)("GSM1no") = txtGSM1.Text
                            If chkGSM1.Checked Then
                                MyDs.Tables(0).Rows(i)("GSM1Ara") = "True"
                            Else
                                MyDs.Tables(0).Rows(i)("GSM1Ara") = "False"
                            End If
                            MyDs.Tables(0).Rows(i)("GSM2no") = txtGSM2.Text
                            If chkGSM2.Checked Then
                                MyDs.Tables(0).Rows(i)("GSM2Ara") = "True"
                            Else
                                MyDs.Tables(0).Rows(i)("GSM2Ara") = "False"
                            End If
                            MyDs.Tables(0).Rows(i)("GSM3no") = txtGSM3.Text
                            If chkGSM3.Checked Then
                                MyDs.Tables(0).Rows(i)("GSM3Ara") = "True"
                            Else
                                MyDs.Tables(0).Rows(i)("GSM3Ara") = "False"
                            End If
                        End If
                    Next
                End If
                ' The file is written even when no record matched. The list is then cleared and
                ' reloaded so it shows the saved values.
                MyDs.WriteXml(Application.StartupPath & "\BASELIST.xml")
                grpChanges.Visible = False
                lstNoktalar.Items.Clear()
                listele()
                MsgBox(LocRM.GetString("strModemUpdated"), MsgBoxStyle.OkOnly)
                MyDs.Clear()
                MyDs = Nothing
                Exit Sub
            End If
            ' Reached only when a required field is empty. A failure to read or write the list is
            ' shown with its message.
            MsgBox(LocRM.GetString("strModemFillAll"), MsgBoxStyle.OkOnly)
        Catch er As Exception
            MsgBox(er.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub btnKapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKapat.Click
        ' Hides both lists and the edit panel; no file is touched.
        lstNoktalar.Visible = False
        lstGelenAramalar.Visible = False
        grpChanges.Visible = False
    End Sub

    Private Sub SilToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SilToolStripMenuItem.Click
        ' Works only with exactly one selected row. The Tag string is converted to Integer for
        ' deleteNokta, so a non-numeric Tag throws there.
        If lstNoktalar.SelectedItems.Count = 1 Then
            If MsgBox(LocRM.GetString("strAreYouSure"), MsgBoxStyle.YesNo, LocRM.GetString("strDeletePoint")) = MsgBoxResult.Yes Then
                deleteNokta(lstNoktalar.SelectedItems(0).Tag)
                lstNoktalar.Items.Clear()
                listele()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the first record whose no equals indexNo. This happens only while the table has more
    ''' than one row, so the last remaining station is never deleted, but the file is still
    ''' rewritten.
    ''' </summary>
    Private Sub deleteNokta(ByVal indexNo As Integer)
        Dim MyDs As New DataSet
        Dim i As Integer
        MyDs.ReadXml(Application.StartupPath & "\BASELIST.xml")
        If MyDs.Tables(0).Rows.Count > 1 Then
            For i = 0 To MyDs.Tables(0).Rows.Count - 1
                If MyDs.Tables(0).Rows(i)("no") = indexNo Then
                    ' Delete only marks the row, and WriteXml then leaves marked rows out of the
                    ' saved file.
                    MyDs.Tables(0).Rows(i).Delete()
                    Exit For
                End If
            Next
        End If
        MyDs.WriteXml(Application.StartupPath & "\BASELIST.xml")
    End Sub

    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        'Modem parametreleri save ediliyor.
        updateProgramParametersSaat()
    End Sub

    ''' <summary>
    ''' Dials the number in txtMainTel. The call is blocked while one is in progress because the
    ''' phone box and button are disabled until hangUp re-enables them.
    ''' </summary>
    Private Sub btnCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCall.Click
        If SerialPortOne.IsOpen Then
            txtMainTel.Enabled = False
            btnCall.Enabled = False
            ' The timer starts before the commands go out, so its 40-tick limit covers the dial
            ' itself.
            tmrReceiveSendModem.Start()
            ' ATE0 stops the modem echoing commands, so what the tick reads back are replies. The
            ' 1200 ms sleep, which blocks the UI, lets the modem take it before ATDT.
            SerialPortOne.Write("ATE0" & vbCr)
            Thread.Sleep(1200)
            WriteMessage("********************************************************************", True)
            SerialPortOne.Write("ATDT" & txtMainTel.Text & vbCr)
            ' The last eight characters of the general date form are the time, for example
            ' 14:05:09, in a culture with a 24-hour clock.
            WriteMessage(LocRM.GetString("strCalling") & " " & txtMerkez.Text & " -- " & txtMainAlan.Text & " -- " & txtMainTel.Text & " : " & FormatDateTime(Now, DateFormat.GeneralDate).Substring(FormatDateTime(Now, DateFormat.GeneralDate).Length - 8, 8), True)
            WriteMessage("********************************************************************", True)
            Thread.Sleep(100)
            If Not GaugeAcik Then
                WriteMessage(LocRM.GetString("strModemStarted"), True)
                sbpStatus.Text = LocRM.GetString("strModemStarted")
            End If
        Else
            MsgBox("First you should connect to modem!")
        End If


    End Sub


    ''' <summary>
    ''' UnicodeEncoding is UTF-16 little-endian, two bytes per basic character.
    ''' </summary>
    Private Function ConvertByteArrayToString(ByVal bt() As Byte) As String
        Return (New UnicodeEncoding).GetString(bt)
    End Function

    Private Function ConvertByteArrayToStringUTF8(ByVal bt() As Byte) As String
        Return (New UTF8Encoding).GetString(bt)
    End Function

    ''' <summary>
    ''' For example, the string AB becomes four bytes.
    ''' </summary>
    Public Shared Function ConvertStringToByteArray(ByVal stringToConvert As String) As Byte()

        Dim myEncoder As New UnicodeEncoding
        'Convert the string into a byte array.
        Return myEncoder.GetBytes(stringToConvert)
    End Function

    ''' <summary>
    ''' Each tick of the outgoing call adds one to modemTimeout. The bar shows it modulo MAX_FAIL so
    ''' the value wraps instead of passing that bound.
    ''' </summary>
    Private Sub tmrReceiveSendModem_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReceiveSendModem.Tick
        modemTimeout += 1
        ProgressBar1.Value = modemTimeout Mod MAX_FAIL
        Debug.WriteLine("tmrReceiveSendModem")
        ' After 40 ticks without a link the call fails. closeNokta records Modem Error, since
        ' isDeviceConnected is still False, and hangs up.
        If modemTimeout >= 40 Then
            modemNoCarrier = True
            modemSayaci = 0
            WriteMessage(LocRM.GetString("strModemFail"), True)
            sbpStatus.Text = LocRM.GetString("strModemFail")
            tmrReceiveSendModem.Stop()
            tmrReceiveSendModem.Enabled = False
            closeNokta()
            ' A disabled btnKaydet marks a running round. tmrCallModems restarts with
            ' callModemsTimeOut at 0, so its next tick dials the next station.
            If Not btnKaydet.Enabled And tmrCallModemShouldCont Then
                tmrCallModems.Start()
                Thread.Sleep(500)
            ElseIf btnKaydet.Enabled Then
                modemTimeout = 0
                modemSayaci = 0
                modemSayaciMantiksal = False
                modemAcildi = False
                comAcildi = False
                If btnModem.Checked Then
                    grpModem.Enabled = True
                    txtMainTel.Enabled = True
                    btnCall.Enabled = True
                    btnKaydet.Enabled = True
                    btnDailyCall.Enabled = True
                    btnDailyStop.Enabled = False
                End If
            End If
            ' Restarts the timer that watches for ringing, as hangUp does.
            tmrInternetModem.Enabled = True
            tmrInternetModem.Start()
            Exit Sub
        End If
        If Not modemSayaciMantiksal Then
            Dim bytesToRead As Integer = SerialPortOne.BytesToRead
            ' A VB array bound gives bytesToRead + 1 bytes. Read fills only what is waiting, and
            ' the spare zero byte decodes harmlessly.
            Dim buffer(bytesToRead) As Byte
            If bytesToRead > 0 Then
                SerialPortOne.Read(buffer, 0, buffer.Length)
                Thread.Sleep(1200)
                Dim received As String = ConvertByteArrayToStringUTF8(buffer)
                ' CON also matches CONNECT. The text is read only before a link is seen, and any
                ' other reply is discarded.
                If received.Contains("CON") Or received.Contains("CONN") Then
                    modemSayaciMantiksal = True
                    WriteMessage(LocRM.GetString("strModemConnecting"), True)
                    sbpStatus.Text = LocRM.GetString("strModemConnecting")
                End If
            End If
        End If
        ' Counts ticks after CON. The detecting tick makes it 1, and the link is treated as open
        ' when it reaches 7, six ticks later.
        If modemSayaciMantiksal Then
            modemSayaci += 1
        End If
        ' At 6 only DoEvents runs. At 7 the data timers start, and both counters and this timer
        ' are reset.
        If modemSayaci >= 6 Then
            If SerialPortOne.IsOpen Then
                Application.DoEvents()
                If modemSayaci = 7 Then
                    Application.DoEvents()
                    modemAcildi = True
                    comAcildi = True
                    tmrInternetModem.Stop()
                    tmrInternetModem.Enabled = False
                    tmrRS232.Enabled = True
                    tmrRS232.Start()
                    Debug.WriteLine("tmrReceiveSendModem")
                    tmrRecieveData.Enabled = True
                    tmrRecieveData.Start()
                    ProgressBar1.Value = 0
                    WriteMessage(LocRM.GetString("strModemConnected") & " : " & FormatDateTime(Now, DateFormat.GeneralDate).Substring(FormatDateTime(Now, DateFormat.GeneralDate).Length - 8, 8), True)
                    sbpStatus.Text = LocRM.GetString("strModemConnected")
                    downloadingSoftware = True
                    isDeviceConnected = True
                    connectedToRemoteComputer = False
                    modemSayaci = 0
                    tmrReceiveSendModem.Stop()
                    tmrReceiveSendModem.Enabled = False
                    modemSayaciMantiksal = False
                    btnStartSoftware.Enabled = True
                    ' In a round, callModemsTimeOut 4 gives tmrCallModems three waiting ticks (4
                    ' to 3, 3 to 2, 2 to 1), then 1 to 0 closes the station.
                    If Not btnKaydet.Enabled And tmrCallModemShouldCont Then
                        callModemsTimeOut = 4
                        Thread.Sleep(100)
                        tmrCallModems.Start()
                        Thread.Sleep(200)
                    End If
                End If
            End If
            ' Runs in the same tick the link is declared open. A dropped carrier plus an error
            ' word in receivedTextString ends it at once, unless an incoming call is being
            ' handled.
            If modemAcildi AndAlso Not SerialPortOne.CDHolding AndAlso (receivedTextString.Contains("ERROR") Or receivedTextString.Contains("NO") Or receivedTextString.Contains("BUSY") Or receivedTextString.Contains("CARRI") Or receivedTextString.Contains("DIAL")) AndAlso Not tmrReceiveAlarmModem.Enabled Then
                tmrReceiveSendModem.Stop()
                tmrReceiveSendModem.Enabled = False
                modemAcildi = False
                closeNokta()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hangs up the station that was called and records its result in the durum of the stations dialled (tel =
    ''' txtMainTel) in BASELIST.xml and as their rows in the day's reports\OUTGOING\OG yyyyMMdd .xml that listele reads:
    ''' Modem Error when no link came, Device Error when the device sent no values, Alarm ! with an alarm, else Normal.
    ''' </summary>
    Private Sub closeNokta()
        ' The result must be worked out before hangUp, which clears isDeviceConnected and
        ' deviceYear. For example, connected with deviceYear 0 gives Device Error, and connected
        ' with a year and an empty alarmString gives Normal.
        Dim durum As String = "Modem Error"
        If isDeviceConnected Then durum = If(deviceYear = 0, "Device Error", If(alarmString = "", "Normal", "Alarm !"))
        hangUp()
        Try
            Dim liste As New XmlDocument, gunluk As New XmlDocument
            ' Format yields the same yyyyMMdd name that listele builds from the picker.
            Dim dosya As String = Application.StartupPath & "\reports\OUTGOING\OG" & Format(Now, "yyyyMMdd") & ".xml"
            liste.Load(Application.StartupPath & "\BASELIST.xml")
            ' The first result of a day starts a fresh document with an OUTGOING root.
            If File.Exists(dosya) Then gunluk.Load(dosya) Else gunluk.LoadXml("<OUTGOING/>")
            ' Every record with this phone number is updated and copied, so duplicate numbers each
            ' get a row. A record without tel or durum throws, and the catch then saves neither
            ' file.
            For Each nokta As XmlNode In liste.SelectNodes("/*/cdata")
                If nokta("tel").InnerText = txtMainTel.Text Then
                    nokta("durum").InnerText = durum
                    ' ImportNode makes a deep copy owned by the daily document, leaving the record
                    ' in the list document.
                    gunluk.DocumentElement.AppendChild(gunluk.ImportNode(nokta, True))
                End If
            Next
            liste.Save(Application.StartupPath & "\BASELIST.xml")
            gunluk.Save(dosya)
        Catch ex As Exception
        End Try
        ' The log line is written even when saving failed.
        WriteMessage(LocRM.GetString("strDisconnected") & " : " & txtMerkez.Text & " -- " & txtMainAlan.Text & " -- " & durum, True)
        If lstNoktalar.Visible Then btnChange_Click(Nothing, Nothing)
    End Sub

    ''' <summary>Ends the modem link (+++, then ATH; the port stays open for the next call); a call can be made again.</summary>
    Private Sub hangUp()
        ' State is cleared first, so the call timers and closeNokta see no link while the modem is
        ' being hung up.
        tmrRS232.Stop()
        comAcildi = False
        modemAcildi = False
        modemTimeout = 0
        receivedTextString = ""
        isDeviceConnected = False
        deviceYear = 0
        sbpStatus.Text = LocRM.GetString("strDisconnected")
        ProgressBar1.Value = 0
        txtMainTel.Enabled = True
        btnCall.Enabled = True
        ' Restarts the ring watch before the blocking hang-up writes.
        tmrInternetModem.Start()
        Try
            ' The pauses give the modem the quiet time it needs around +++ to switch from data to
            ' command mode. ATH then drops the line. Write errors, such as a closed port, are
            ' ignored.
            Thread.Sleep(1100)
            SerialPortOne.Write("+++")
            Thread.Sleep(1100)
            SerialPortOne.Write("ATH" & vbCr)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDailyCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDailyCall.Click
        ' Without the modem port btnCall says to connect first; nothing starts while a call is made or taken.
        If Not SerialPortOne.IsOpen Then
            btnCall_Click(sender, e)
            Exit Sub
        ElseIf Not btnCall.Enabled Then
            Exit Sub
        End If
        ' A disabled btnKaydet is what tmrReceiveSendModem_Tick reads as a round in progress.
        btnKaydet.Enabled = False
        btnDailyCall.Enabled = False
        btnDailyStop.Enabled = True
        tmrCallModemShouldCont = True
        ' peryodikCount indexes the next flagged station. callModemsTimeOut 0 makes the first tick
        ' dial immediately.
        peryodikCount = 0
        callModemsTimeOut = 0
        tmrCallModems.Start()
    End Sub

    ''' <summary>Ends the round: a station on the line is hung up and recorded, one being dialled only hung up.</summary>
    Private Sub btnDailyStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDailyStop.Click
        tmrCallModems.Stop()
        tmrCallModemShouldCont = False
        peryodikCount = 0
        ' A positive callModemsTimeOut means a station is on the line. closeNokta records it and
        ' hangs up.
        If callModemsTimeOut > 0 Then closeNokta()
        ' An enabled tmrReceiveSendModem means a number is still being dialled, so it is only hung
        ' up and nothing is recorded.
        If tmrReceiveSendModem.Enabled Then
            tmrReceiveSendModem.Stop()
            hangUp()
        End If
        callModemsTimeOut = 0
        modemSayaci = 0
        modemSayaciMantiksal = False
        btnKaydet.Enabled = True
        btnDailyCall.Enabled = True
        btnDailyStop.Enabled = False
    End Sub

    ''' <summary>
    ''' The daily round, a step a tick. While a station is on the line (callModemsTimeOut, set when its link came) its
    ''' values are awaited until they come, the ticks run out or the carrier drops; then closeNokta hangs up and records
    ''' it. Then the next station whose peryodikAra is set is dialled with the btnCall steps (tmrReceiveSendModem starts
    ''' this timer again when the link comes or fails); after the last one, or after Stop, the round ends.
    ''' </summary>
    Private Sub tmrCallModems_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCallModems.Tick
        If callModemsTimeOut > 0 Then
            callModemsTimeOut -= 1
            ' The station stays on while ticks are left, no device year has arrived and the
            ' carrier is not lost. The tick that counts down to 0 closes it regardless.
            If callModemsTimeOut > 0 And deviceYear = 0 And Not modemNoCarrier Then Exit Sub
            callModemsTimeOut = 0
            closeNokta()
        End If
        ' The timer pauses while dialling. tmrReceiveSendModem starts it again on link or failure.
        tmrCallModems.Stop()
        Dim liste As New XmlDocument
        liste.Load(Application.StartupPath & "\BASELIST.xml")
        ' The XPath picks root cdata records whose peryodikAra text is True. The list is reread on
        ' every tick, so edits made during a round change which station comes next.
        Dim noktalar As XmlNodeList = liste.SelectNodes("/*/cdata[peryodikAra='True']")
        peryodikCountMax = noktalar.Count
        ' For example, with three flagged stations and peryodikCount at 3, the round ends through
        ' btnDailyStop_Click.
        If Not tmrCallModemShouldCont Or peryodikCount >= peryodikCountMax Then
            btnDailyStop_Click(sender, e)
            Exit Sub
        End If
        sehirModem = noktalar(peryodikCount)("sehir").InnerText
        alanModem = noktalar(peryodikCount)("alan").InnerText
        telModem = noktalar(peryodikCount)("tel").InnerText
        ' Counted before dialling, so a station whose call fails is not retried in this round.
        peryodikCount += 1
        txtMerkez.Text = sehirModem
        txtMainAlan.Text = alanModem
        txtMainTel.Text = telModem
        modemNoCarrier = False
        btnCall_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Takes the call that tmrInternetModem heard ringing, a step a tick: answers (ATA), waits up to 40 ticks for
    ''' CONNECT, then asks for part 19 (SITE_ID) while the device's values bring its alarms, up to 20 ticks; adds the call
    ''' to the day's Reports\INCOMING\RECEIVE yyyyMMdd .xml that listeleGelenler reads, notifies and hangs up.
    ''' </summary>
    Private Sub tmrReceiveAlarmModem_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReceiveAlarmModem.Tick
        ' Counts every tick, and a new ring resets it. It bounds the wait for CONNECT.
        receiveModemTimeOut += 1
        If ringDetected Then
            ringDetected = False
            receiveModemTimeOut = 0
            timeOutAlarm = 0
            SITE_ID = ""
            btnCall.Enabled = False
            ' ATA answers the ringing line. btnCall stays disabled until hangUp.
            SerialPortOne.Write("ATA" & vbCr)
            WriteMessage("RING : " & Format(Now, "HH:mm:ss"), True)
        ElseIf Not modemAcildi Then
            ' ReadExisting consumes everything waiting, so a reply without CON is lost, and the
            ' next tick checks only newer bytes.
            If SerialPortOne.BytesToRead > 0 AndAlso SerialPortOne.ReadExisting.Contains("CON") Then
                modemAcildi = True
                comAcildi = True
                isDeviceConnected = True
                downloadingSoftware = True
                connectedToRemoteComputer = False
                tmrRS232.Start()
                WriteMessage(LocRM.GetString("strModemConnected") & " : " & Format(Now, "HH:mm:ss"), True)
            ElseIf receiveModemTimeOut >= 40 Then
                tmrReceiveAlarmModem.Stop()
                hangUp()
            End If
        Else
            ' timeOutAlarm counts the ticks since the link came.
            timeOutAlarm += 1
            ' The read of part 19 is sent again on every tick until SITE_ID becomes non-empty.
            If SITE_ID = "" Then
                partNo = 19
                SendMessage(messageTypes.message_memory_read)
            End If
            ' For example, SITE_ID arriving at tick 3 and deviceYear at tick 5 records the call at
            ' tick 5. If either never comes, it is recorded at tick 20 with whatever arrived.
            If timeOutAlarm < 20 And (SITE_ID = "" Or deviceYear = 0) Then Exit Sub
            tmrReceiveAlarmModem.Stop()
            Dim arama As String = SITE_ID & " : " & alarmString
            Try
                Dim dosya As String = Application.StartupPath & "\Reports\INCOMING\RECEIVE" & Format(Now, "yyyyMMdd") & ".xml"
                Dim gunluk As XElement = If(File.Exists(dosya), XElement.Load(dosya), New XElement("INCOMING"))
                ' dataID is one more than the elements already in the file, so three earlier calls
                ' give 4.
                gunluk.Add(New XElement("cdata", New XElement("dataID", gunluk.Elements.Count + 1), New XElement("siteID", SITE_ID),
                    New XElement("time", Format(Now, "HH:mm:ss")), New XElement("alarm", alarmString)))
                gunluk.Save(dosya)
                WriteMessage(arama, True)
                ' The notification carries at most the first 63 characters.
                NotifyIconMessage(Mid(arama, 1, 63), notifyMessage.warning)
                If audibleWarning Then My.Computer.Audio.Play(soundFile)
            Catch ex As Exception
            End Try
            ' Hangs up even when saving the record failed.
            hangUp()
            ' Reloads the incoming list only while it is shown.
            If lstGelenAramalar.Visible Then btnIncoming_Click(sender, e)
        End If
    End Sub

    Private Sub btnIncoming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncoming.Click
        ' listeleGelenler adds rows without clearing, so the list is emptied first.
        lstGelenAramalar.Items.Clear()
        lstGelenAramalar.Visible = True
        lstNoktalar.Visible = False
        lstGelenAramalar.BringToFront()
        listeleGelenler()
    End Sub

    Private Sub ChkBoxArsiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxArsiv.CheckedChanged
        ' The archive shows the calls of the picker's day from its outgoing report.
        DateTimePicker1.Enabled = ChkBoxArsiv.Checked
        btnChange_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows one line per column and value of the selected row.
    ''' </summary>
    Private Sub DetayGösterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetayGösterToolStripMenuItem.Click
        If lstNoktalar.SelectedItems.Count = 1 Then
            Dim itm As ListViewItem = lstNoktalar.SelectedItems(0), detay As String = ""
            ' Stops at the shorter of subitems and columns; five subitems under seven headers give
            ' five lines.
            For i As Integer = 0 To Math.Min(itm.SubItems.Count, lstNoktalar.Columns.Count) - 1
                detay &= lstNoktalar.Columns(i).Text & ": " & itm.SubItems(i).Text & vbCrLf
            Next
            MsgBox(detay, MsgBoxStyle.OkOnly, DetayGösterToolStripMenuItem.Text)
        End If
    End Sub

End Class
