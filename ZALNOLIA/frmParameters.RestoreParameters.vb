Option Strict Off
Option Explicit On 

Partial Public Class frmParameters
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads every settings page into the global parameter tables and then writes them. Pages 1 and
    ''' 2 are read inside Try, while pages 3 to 5 and the write sit in Finally, so pages 3 to 5 are
    ''' read whether or not the first part fails; a failure there clears both save flags, so nothing
    ''' is written or saved.
    ''' </summary>
    Private Sub restoreParameters()

        Dim ctrl As System.Windows.Forms.Control
        Dim cntValue, tabIdx, workOutIndex As Integer
        Dim onDayPart, onHourPart, onQuarterPart, offDayPart, offHourPart, offQuarterPart As Integer
        Dim combo As System.Windows.Forms.ComboBox
        Dim bWeekday As String
        Dim bSun, bTue, bFri, bSat, bHour, bMinute As Integer
        Dim indefFunction, indefAlarmType, indefDelay, indefSampling, indefLatching, indefContactType, indefPolarity As String
        Dim resType As Integer
        Dim vBit0_sun, vBit1_cts, vBit2_pzt, vBit3_per, vBit4_cmt, vBit5_cum, vBit6_paz, vBit7_sat As Integer
        Dim bit8_dual, bit9_dual, bit10_dual, bit11_dual As Integer


        Try


            cntValue = 0
            ' workOutIndex advances by two for each group of six schedule boxes.
            workOutIndex = 0

            'general settings page
            For Each ctrl In TabPage1.Controls
                ' For Each walks the Controls collection in its own order, not tab order, and sees
                ' only the page's direct children. The position-based counters on pages 1, 3 and 4
                ' therefore depend on how the controls were added, and controls inside a panel or
                ' group box are never reached. The type name match is exact, so subclasses of
                ' TextBox are skipped.
                If ctrl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                    ' The first 26 text boxes fill GEN(0) to GEN(12). Even counts go to the low
                    ' byte of GEN(cntValue \ 2) and odd counts to the high byte, so count 7 is
                    ' GEN(3).HighByte. Counts 10 and 25 are scaled instead of formatted.
                    If cntValue < 26 Then

                        If cntValue Mod 2 = 0 Then
                            If cntValue = 10 Then
                                ' The entry is divided by 20 and rounded to the nearest whole
                                ' number, with ties going to even. 150 gives 7.5 and stores 8, and
                                ' 250 gives 12.5 and stores 12. Entries of 5110 or more round past
                                ' 255 and throw OverflowException.
                                currentLimit = Convert.ToByte(Convert.ToInt32(ctrl.Text.Trim) / 20)
                                GEN(5).LowByte = currentLimit 'store parameters in generator program coding.
                            Else
                                GEN(cntValue \ 2).LowByte = formatDataValueReverse(ctrl.Text, generatorProgramTypes(cntValue)) 'store parameters in generator program coding.

                            End If
                        Else
                            If cntValue = 25 Then

                                IdleTimer = Convert.ToByte(Convert.ToInt32(ctrl.Text.Trim))

                                ' The idle time is stored doubled, so an entry of 30 becomes 60.
                                GEN(12).HighByte = IdleTimer * 2 ' (store idle time of generator)

                        Else
                            GEN(cntValue \ 2).HighByte = formatDataValueReverse(ctrl.Text, generatorProgramTypes(cntValue)) 'store parameters in generator program coding.
                        End If


                    End If
                    ' The counter moves only for text boxes and combo boxes, so labels and other
                    ' controls on the page do not shift the mapping.
                    cntValue += 1
                        ElseIf cntValue = 26 Then
                            ' Empty or non-numeric text throws FormatException here, which ends
                            ' the reading of pages 1 and 2.
                            secLangEnable = Convert.ToByte(Convert.ToInt32(ctrl.Text.Trim))
                            cntValue += 1
                        ElseIf cntValue = 27 Then

                        ' SITE_ID, TELNO1 and TELNO2 are kept as the raw text, without trimming.
                        SITE_ID = ctrl.Text
                        cntValue += 1
                    ElseIf cntValue = 28 Then

                        TELNO1 = ctrl.Text
                            cntValue += 1
                        ElseIf cntValue = 29 Then

                        TELNO2 = ctrl.Text
                            cntValue += 1
                        ElseIf cntValue = 30 Then

                            PASS(1).Value = ctrl.Text 'load user 1 pass value
                            PASS(1).LowByte = loByte(PASS(1).Value) 'load user 1 pass low byte value
                            PASS(1).HighByte = hiByte(PASS(1).Value) 'load user 1 pass high byte value
                            cntValue += 1
                        ElseIf cntValue = 31 Then

                            PASS(2).Value = ctrl.Text 'load user 2 pass value
                        PASS(2).LowByte = loByte(PASS(2).Value) 'load user 2 pass low byte value
                        PASS(2).HighByte = hiByte(PASS(2).Value) 'load user 2 pass value high byte
                            cntValue += 1
                        ElseIf cntValue = 32 Then

                            PASS(3).Value = ctrl.Text    'load user 3 pass value
                        PASS(3).LowByte = loByte(PASS(3).Value) 'load user 3 pass value low byte
                        PASS(3).HighByte = hiByte(PASS(3).Value)   'load user 3 pass value high byte
                            ' Stepping back to 31 makes the first combo box after the passwords
                            ' count as 31, so (cntValue - 1) Mod 6 is 0 and it is read as the on
                            ' day part. Changing this step shifts every schedule field by one.
                            cntValue -= 1
                        End If

                    'workout plan settings page
                ElseIf ctrl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                    combo = CType(ctrl, System.Windows.Forms.ComboBox)


                    'load workout on data
                    If (cntValue - 1) Mod 6 = 0 Then
                        ' The combined time value is day part + hour part + quarter part: a day
                        ' index counts 96, an hour index 4 and a quarter index 1.
                        onDayPart = combo.SelectedIndex * 96

                    ElseIf (cntValue - 1) Mod 6 = 1 Then
                        onHourPart = combo.SelectedIndex * 4

                    ElseIf (cntValue - 1) Mod 6 = 2 Then
                        onQuarterPart = combo.SelectedIndex
                        'load workout off data
                    ElseIf (cntValue - 1) Mod 6 = 3 Then
                        offDayPart = combo.SelectedIndex * 96


                    ElseIf (cntValue - 1) Mod 6 = 4 Then
                        offHourPart = combo.SelectedIndex * 4

                ElseIf (cntValue - 1) Mod 6 = 5 Then

                    offQuarterPart = combo.SelectedIndex
                    End If

                    ' A word is written after the on quarter box (cntValue 33, 39, ...) and after
                    ' the off quarter box (cntValue 36, 42, ...), so each group of six boxes fills
                    ' two WORKOUT entries, on then off. Example: day index 2, hour index 3 and
                    ' quarter index 1 give 2*96 + 3*4 + 1 = 205.
                    If (cntValue - 3) Mod 6 = 0 Then
                    WORKOUT(workOutIndex).LowByte = loByte(onDayPart + onHourPart + onQuarterPart)
                        WORKOUT(workOutIndex).HighByte = hiByte(onDayPart + onHourPart + onQuarterPart)
                    Debug.Write(workOutIndex & " on : " & CWord(WORKOUT(workOutIndex).LowByte, WORKOUT(workOutIndex).HighByte) & vbNewLine)
                    workOutIndex += 1


                    'turn off data
                    ElseIf (cntValue - 3) Mod 3 = 0 Then

                        ' (cntValue - 3) Mod 3 = 0 with Mod 6 not 0 marks the off quarter box,
                        ' three boxes after the on word was written.
                        WORKOUT(workOutIndex).LowByte = loByte(offDayPart + offHourPart + offQuarterPart)
                    WORKOUT(workOutIndex).HighByte = hiByte(offDayPart + offHourPart + offQuarterPart)
                    Debug.Write(workOutIndex & " off : " & CWord(WORKOUT(workOutIndex).LowByte, WORKOUT(workOutIndex).HighByte) & vbNewLine)

                    workOutIndex += 1

                End If
                cntValue += 1
            End If

            Next

#Region "data ranking"

        'regular data page
        cntValue = 0

        For Each ctrl In TabPage2.Controls
            If ctrl.GetType.ToString = "System.Windows.Forms.TextBox" Then

                ' The index comes from the digits in the control name, not from position, so boxes
                ' may be reordered. The exception is where one box packs values collected from
                ' others: boxes 21, 26 to 29 and 33 must be visited before box 34.
                cntValue = Val(ExtractNumbers(ctrl.Name))

                '0----
                If cntValue = 0 Then
                    ' Boxes 0 and 25 fill the high and low byte of CON(15).
                    CON(15).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue)) 'load factory configuration data to generator program coding.

                    ElseIf cntValue = 1 Then

                        'load current period into current_t parameter data
                        CURR_T = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 2 Then

                        ' LOAD FACTORY CONFIGURATION DATA INTO GENERATOR PROGRAM CODING.
                        CON(0).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 3 Then

                        'load factory configuration data to generator program coding.
                        CON(1).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 4 Then

                        'load factory configuration data to generator program coding.
                        CON(1).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 5 Then


                        'load factory configuration data to generator program coding.
                        CON(2).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 6 Then

                        'load factory configuration data to generator program coding.
                        CON(2).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 7 Then

                        'load factory configuration data to generator program coding.
                        CON(3).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 8 Then


                        'load factory configuration data to generator program coding.
                        CON(3).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 9 Then


                        'load factory configuration data to generator program coding.
                        CON(4).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 10 Then


                        'load factory configuration data to generator program coding.
                        CON(4).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 11 Then


                        'load factory configuration data to generator program coding.
                        CON(5).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 12 Then

                        'load factory configuration data to generator program coding.
                        CON(5).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 13 Then


                        'load factory configuration data to generator program coding.
                        CON(6).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        ' Boxes 13 to 17, 31 and 32 are 16-bit values. The full value is stored
                        ' first and then split into both bytes.
                        CON(6).LowByte = loByte(CON(6).Value)
                        CON(6).HighByte = hiByte(CON(6).Value)

                    ElseIf cntValue = 14 Then


                        'load factory configuration data to generator program coding.
                        CON(7).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        CON(7).LowByte = loByte(CON(7).Value)
                        CON(7).HighByte = hiByte(CON(7).Value)

                    ElseIf cntValue = 15 Then


                        'load factory configuration data to generator program coding.
                        CON(8).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        CON(8).LowByte = loByte(CON(8).Value)
                        CON(8).HighByte = hiByte(CON(8).Value)

                    ElseIf cntValue = 16 Then


                        'load factory configuration data to generator program coding.
                        CON(9).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        CON(9).LowByte = loByte(CON(9).Value)
                        CON(9).HighByte = hiByte(CON(9).Value)


                    ElseIf cntValue = 17 Then


                        'load factory configuration data to generator program coding.
                        CON(10).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        CON(10).LowByte = loByte(CON(10).Value)
                        CON(10).HighByte = hiByte(CON(10).Value)

                    ElseIf cntValue = 18 Then


                        'load factory configuration data to generator program coding.
                        CON(11).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        ElseIf cntValue = 19 Then

                            'load factory configuration data to generator program coding.
                            CON(12).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                        ElseIf cntValue = 20 Then


                            'load factory configuration data to generator program coding.
                            CON(12).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        ElseIf cntValue = 21 Then

                            bWeekday = ctrl.Text   'load weekday value
                        bWeekday = cBIN(bWeekday)   'convert to binary
                        'CHECK IF WEEKDAY HAS ONE DIGIT,  THEN WRITE IT WITH TWO.
                        If bWeekday.Length = 1 Then
                            ' A weekday of 0 or 1 is widened to two digits so that it still takes
                            ' two bit positions in the word packed at box 34.
                            bWeekday = "0" & bWeekday
                        End If


                    ElseIf cntValue = 22 Then

                        'load factory configuration data to generator program coding.
                        CON(13).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 23 Then


                        'load factory configuration data to generator program coding.
                        CON(14).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 24 Then


                        'load factory configuration data to generator program coding.
                        CON(14).HighByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 25 Then


                        'load factory configuration data to generator program coding.
                        CON(15).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 26 Then


                        ' Option Strict Off converts the text to Integer on assignment, and
                        ' non-numeric text throws InvalidCastException.
                        bSun = ctrl.Text 'load sunday data
                ElseIf cntValue = 27 Then


                    bTue = ctrl.Text    'load tuesday data
                ElseIf cntValue = 28 Then

                    bFri = ctrl.Text    'load friday data
                ElseIf cntValue = 29 Then
                    bSat = ctrl.Text    'load saturday data
                ElseIf cntValue = 30 Then


                        'load factory configuration data to generator program coding.
                        CON(16).LowByte = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))

                    ElseIf cntValue = 31 Then


                        'load factory configuration data to generator program coding.
                        CON(17).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        CON(17).LowByte = loByte(CON(17).Value)
                        CON(17).HighByte = hiByte(CON(17).Value)

                    ElseIf cntValue = 32 Then


                        'load factory configuration data to generator program coding.
                        CON(18).Value = formatDataValueReverse(ctrl.Text, factoryConfigTypes(cntValue))
                        CON(18).LowByte = loByte(CON(18).Value)
                        CON(18).HighByte = hiByte(CON(18).Value)

                    ElseIf cntValue = 33 Then

                        bHour = ctrl.Text

                        ElseIf cntValue = 34 Then


                            ' Box 34 both reads the minute and packs the weekday word, so boxes
                            ' 21, 26 to 29 and 33 must be visited first, or their variables still
                            ' hold defaults. The pieces are joined as a binary string with
                            ' bWeekday lowest and bMinute highest, so each piece must keep a fixed
                            ' width for the fields to stay in place. Convert.ToInt16 with base 2
                            ' throws OverflowException when the string passes 16 digits.
                            bMinute = ctrl.Text

                            'load factory configuration data to generator program coding
                            CON(13).LowByte = formatDataValueReverse(Convert.ToInt16(cBIN(bMinute) & cBIN(bHour) & cBIN(bSat) & cBIN(bFri) & cBIN(bTue) & cBIN(bSun) & bWeekday, 2), factoryConfigTypes(cntValue))

                        ElseIf cntValue = 35 Then


                            'load factory configuration data to generator program coding.
                            exerciserStart = Convert.ToByte(ctrl.Text)

                        ElseIf cntValue = 36 Then


                            'load factory configuration data to generator program coding.
                            excersizerDuraiton = Convert.ToByte(Convert.ToInt64(ctrl.Text) / 10)

                        ElseIf cntValue = 37 Then


                            'load factory configuration data to generator program coding.
                            exerciserPeriod = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 38 Then


                            'load factory configuration data to generator program coding.
                            exerciserType = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 39 Then


                            'load factory configuration data to generator program coding.
                            SMSenable = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 40 Then


                            'load factory configuration data to generator program coding.
                            exerciseOn = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 41 Then


                            'load factory configuration data to generator program coding.
                            modemCall = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 42 Then


                            'load factory configuration data to generator program coding.
                            warningOn = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))
                        ElseIf cntValue = 43 Then


                            'load factory configuration data to generator program coding.
                            InternalModem = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                            'external DC parameter
                        ElseIf cntValue = 44 Then


                            'load factory configuration data to generator program coding.
                            externalDC = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                            'externalDClowLimit parameter
                        ElseIf cntValue = 45 Then

                            'load factory configuration data to generator program coding.
                            'the text is stored times ten as a word: when that passes 255 it is split into the low byte and the high byte.
                            If Convert.ToInt32(ctrl.Text.Trim) * 10 > 255 Then

                                externalDClowLimitLowByte = (Convert.ToInt32(ctrl.Text.Trim) * 10) Mod 256
                                externalDClowLimitHighByte = (Convert.ToInt32(ctrl.Text.Trim) * 10) \ 256
                            Else
                                externalDClowLimitLowByte = Convert.ToByte(Convert.ToInt32(ctrl.Text.Trim) * 10)
                                externalDClowLimitHighByte = 0


                            End If

                            'externalDChighLimit parameter
                        ElseIf cntValue = 46 Then

                            'load factory configuration data to generator program coding.
                            'the text is stored times ten as a word: when that passes 255 it is split into the low byte and the high byte.
                            If Convert.ToInt32(ctrl.Text.Trim) * 10 > 255 Then

                                externalDChighLimitLowByte = (Convert.ToInt32(ctrl.Text.Trim) * 10) Mod 256
                                externalDChighLimitHighByte = (Convert.ToInt32(ctrl.Text.Trim) * 10) \ 256
                            Else
                                ' The entry is stored times ten, so 12 gives 120 in the low byte
                                ' and 0 in the high byte.
                                externalDChighLimitLowByte = Convert.ToByte(Convert.ToInt32(ctrl.Text.Trim) * 10)
                                externalDChighLimitHighByte = 0


                            End If

                            'internal brand j1939
                        ElseIf cntValue = 47 Then


                            'load factory configuration data to generator program coding.
                            j1939enable = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 48 Then


                            'load factory configuration data to generator program coding.
                            j1939brand = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 49 Then


                            'load factory configuration data to generator program coding.
                            j1939model = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 50 Then


                            'load factory configuration data to generator program coding.
                            modbusAddress = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 51 Then


                            'load factory configuration data to generator program coding.
                            maxRunTime = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 52 Then


                            'load factory configuration data to generator program coding.
                            gasDelay = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim) * 2)

                        ElseIf cntValue = 53 Then


                            'load factory configuration data to generator program coding.
                            psiOilPressure = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 54 Then


                            'load factory configuration data to generator program coding.
                            Ftemp = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))

                        ElseIf cntValue = 55 Then


                            'load factory configuration data to generator program coding.
                            voltageTransforRatio = Convert.ToByte(Convert.ToInt64(ctrl.Text.Trim))
                    End If

            End If
            Next
#End Region

        Catch MyEx As Exception

            ' An entry of pages 1 and 2 that does not convert stops the save: both save flags are
            ' cleared, so Finally writes nothing and the caller saves nothing, and the user is told.
            ' Exit Sub does not skip the Finally block, so pages 3 to 5 are still read. An exception
            ' raised inside Finally is not caught in this method and goes to the caller.
            saveParametersToDevice = False
            saveParametersToFile = False
            MsgBox(LocRM.GetString("strMainNotSaved"), MsgBoxStyle.Exclamation)
            Exit Sub


        Finally


            ' tabIdx counts only the combo boxes on this page.
            tabIdx = 0


            For Each ctrl In TabPage3.Controls
                If ctrl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                    combo = CType(ctrl, System.Windows.Forms.ComboBox)

#Region "ranking individual times and off events"

                    ' The first 56 combo boxes are eight time events of seven boxes each. Any
                    ' combo boxes after those go to RELDEF.
                    If tabIdx <= 55 Then
                        Debug.Write(tabIdx & " - " & ctrl.Name)
                        ' The seven boxes of one event must be consecutive in collection order,
                        ' because phase 6 packs the event from whatever the last six phases
                        ' stored.
                        Select Case (tabIdx) Mod 7

                            'repeat time for every 2 events or 1 day.
                        Case 0
                            indefFunction = combo.SelectedIndex


                        Case 1

                            'enter the on hour time list 
                            indefAlarmType = "00" & cBIN((combo.SelectedIndex))
                            ' Only the last two binary digits of the hour index are kept, which
                            ' fixes the hour field at two bits. Index 1 becomes 01, and index 5
                            ' (101) also becomes 01.
                            indefAlarmType = indefAlarmType.Substring(indefAlarmType.Length - 2, 2)

                        Case 2
                            indefDelay = combo.SelectedIndex

                        Case 3
                            indefSampling = combo.SelectedIndex

                        Case 4
                            indefLatching = combo.SelectedIndex

                        Case 5
                            indefContactType = combo.SelectedIndex


                        Case 6
                            indefPolarity = combo.SelectedIndex
                            Debug.Write("" & vbNewLine & "INDEF INDEXLER: " & Convert.ToInt16(indefAlarmType) & "-" & Convert.ToInt16(indefDelay) & "-" & Convert.ToInt16(indefSampling) & "-" & Convert.ToInt16(indefLatching) & "-" & Convert.ToInt16(indefContactType) & "-" & Convert.ToInt16(indefPolarity) & vbNewLine)


                            Debug.Write("INDEF BYTELAR: " & cBIN(indefAlarmType) & "-" & cBIN(indefDelay) & "-" & cBIN(indefSampling) & "-" & cBIN(indefLatching) & "-" & cBIN(indefContactType) & "-" & cBIN(indefPolarity) & vbNewLine)

                            ' Event n is packed when tabIdx is 7n + 6, so tabIdx 13 fills
                            ' INDEF(1). indefAlarmType takes the two lowest bits, with indefDelay,
                            ' indefSampling, indefLatching, indefContactType and indefPolarity above
                            ' it in that order.
                            INDEF(tabIdx \ 7).HighByte = Convert.ToInt16(cBIN(indefPolarity) & cBIN(indefContactType) & cBIN(indefLatching) & cBIN(indefSampling) & cBIN(indefDelay) & indefAlarmType, 2)

                            ' The repeat value is stored alone in the low byte.
                            INDEF(tabIdx \ 7).LowByte = Convert.ToInt16(cBIN(indefFunction), 2)

                            Debug.Write("INDEF(" & (tabIdx \ 7) & ").HighByte=" & INDEF(tabIdx \ 7).HighByte & " - ")
                            Debug.Write("INDEF(" & (tabIdx \ 7) & ").Lowbyte =" & INDEF(tabIdx \ 7).LowByte & vbNewLine)

                        End Select
#End Region

                        ' input the reldef combobox values to reldef  daata array.
                    Else
                        ' tabIdx 56 maps to RELDEF(0), 57 to RELDEF(1), and so on.
                        RELDEF(tabIdx - 56) = combo.SelectedIndex
                    End If
                    tabIdx += 1
                End If


            Next
            tabIdx = 0

            'ranking sensor data
            For Each ctrl In TabPage4.Controls
                If ctrl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                    ' The first 32 text boxes are 16 pairs for SENSOR1: the even box holds the
                    ' resistor value and the odd box the sensor value. Later boxes fill SENSOR2
                    ' the same way, so tabIdx 35 is the value of SENSOR2(1).
                    If tabIdx < 32 Then


                        Dim newIndex As Integer = tabIdx \ 2
                        If tabIdx Mod 2 = 0 Then
                            ' resType is the data type code. formatDataValueReverse takes the scale only
                            ' from its low nibble.
                            resType = &HD00
                            SENSOR1(newIndex).Resistor = formatDataValueReverse(ctrl.Text, resType)

                        Else
                            resType = &H400
                            SENSOR1(newIndex).Value = formatDataValueReverse(ctrl.Text, resType)

                        End If
                    Else


                        Dim newIndex As Integer = (tabIdx - 32) \ 2
                        If tabIdx Mod 2 = 0 Then
                            resType = &HD00
                            SENSOR2(newIndex).Resistor = formatDataValueReverse(ctrl.Text, resType)

                        Else
                            ' The value format is chosen from the control name, so SENSOR3_ and
                            ' SENSOR4_ boxes share SENSOR2 but are stored with different types.
                            If InStr(ctrl.Name, "SENSOR3_") > 0 Then

                                resType = &H304
                            ElseIf InStr(ctrl.Name, "SENSOR4_") > 0 Then
                                resType = &HF00
                            End If
                            SENSOR2(newIndex).Value = formatDataValueReverse(ctrl.Text, resType)
                        End If
                    End If
                    tabIdx += 1

                End If
            Next
            tabIdx = 0

            'ranking operating mode settings
            For Each ctrl In TabPage5.Controls
                If ctrl.GetType.ToString = "System.Windows.Forms.TextBox" Then

                    ' The index comes from the digits in the control name, so position matters
                    ' only where one box packs values from others: boxes 0 to 6 into 27, and 31 to
                    ' 33 into 34.
                    tabIdx = Val(ExtractNumbers(ctrl.Name))

                    If tabIdx = 0 Then
                        ' Non-numeric text throws InvalidCastException here, and nothing in this
                        ' method catches it.
                        vBit0_sun = ctrl.Text

                        ElseIf tabIdx = 1 Then
                            vBit1_cts = ctrl.Text

                        ElseIf tabIdx = 2 Then
                            vBit2_pzt = ctrl.Text

                        ElseIf tabIdx = 3 Then
                            vBit3_per = ctrl.Text

                        ElseIf tabIdx = 4 Then
                            vBit4_cmt = ctrl.Text

                        ElseIf tabIdx = 5 Then
                            vBit5_cum = ctrl.Text

                        ElseIf tabIdx = 6 Then
                            vBit6_paz = ctrl.Text

                        ElseIf tabIdx = 7 Then


                            'load factory configuration data to generator program coding.
                            OP_MODE.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 8 Then


                            'load factory configuration data to generator program coding.
                            SOFT_TMR.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 9 Then


                            'load factory configuration data to generator program coding.
                            FRQ_LIM.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 10 Then


                            'load factory configuration data to generator program coding.
                            FRQ_LIM.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 11 Then


                            'load factory configuration data to generator program coding.
                            SYN_LIM.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 12 Then


                            'load factory configuration data to generator program coding.
                            SYN_LIM.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 13 Then


                            'load factory configuration data to generator program coding.
                            FRQ_STR.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 14 Then


                            'load factory configuration data to generator program coding.
                            FRQ_STR.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 15 Then


                            'load factory configuration data to generator program coding.
                            FRQ_GAIN.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 16 Then


                            'load factory configuration data to generator program coding.
                            FRQ_GAIN.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 17 Then


                            'load factory configuration data to generator program coding.
                            SOFT_TMR.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 18 Then


                            'load factory configuration data to generator program coding.
                            KW_RAMP.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 19 Then


                            'load factory configuration data to generator program coding.
                            KW_RAMP.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 20 Then


                            'load factory configuration data to generator program coding.
                            KW_GAIN.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 21 Then


                            'load factory configuration data to generator program coding.
                            KW_GAIN.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 22 Then


                            'load factory configuration data to generator program coding.
                            OPMOD_00.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 23 Then


                            'load factory configuration data to generator program coding.
                            PAR_TIM.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 24 Then


                            'load factory configuration data to generator program coding.
                            REVERSE.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 25 Then


                            'load factory configuration data to generator program coding.
                            PAR_TIM.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 26 Then


                            'load factory configuration data to generator program coding.
                            VECTOR.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 27 Then

                            ' Box 27 supplies bit 7 and also packs the operating mode low byte
                            ' from boxes 0 to 6, so those boxes must be visited first. With each
                            ' box holding 0 or 1, sat 1, sun 1 and all others 0 give 10000001 in
                            ' binary, which is 129.
                            vBit7_sat = ctrl.Text

                            'load factory configuration data to generator program coding.
                            OP_MODE.LowByte = formatDataValueReverse(Convert.ToInt16(cBIN(vBit7_sat) & cBIN(vBit6_paz) & cBIN(vBit5_cum) & cBIN(vBit4_cmt) & cBIN(vBit3_per) & cBIN(vBit2_pzt) & cBIN(vBit1_cts) & cBIN(vBit0_sun), 2), operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 28 Then


                            'load factory configuration data to generator program coding.
                            MAINS_POW.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 29 Then


                            'load factory configuration data to generator program coding.
                            ENG_START.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 30 Then


                            'load factory configuration data to generator program coding.
                            ENG_STOP.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 31 Then


                            'load factory configuration data to generator program coding.
                            bit8_dual = ctrl.Text
                        ElseIf tabIdx = 32 Then


                            'load factory configuration data to generator program coding.
                            bit9_dual = ctrl.Text
                        ElseIf tabIdx = 33 Then


                            'load factory configuration data to generator program coding.
                            bit10_dual = ctrl.Text
                        ElseIf tabIdx = 34 Then


                            'load factory configuration data to generator program coding.
                            bit11_dual = ctrl.Text

                            ' Bits 8 to 11 come from boxes 31 to 34, so boxes 31 to 33 must be
                            ' visited before box 34. Values 1, 0, 1 and 1 for bits 8 to 11 give
                            ' 1101 in binary, which is 13.
                            VECTOR.HighByte = formatDataValueReverse(Convert.ToInt16(cBIN(bit11_dual) & cBIN(bit10_dual) & cBIN(bit9_dual) & cBIN(bit8_dual), 2), operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 35 Then


                            'load factory configuration data to generator program coding.
                            DUAL_START.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 36 Then


                            'load factory configuration data to generator program coding.
                            DUAL_START.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 37 Then


                            'load factory configuration data to generator program coding.
                            DUAL_STOP.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 38 Then


                            'load factory configuration data to generator program coding.
                            DUAL_STOP.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 39 Then


                            'load factory configuration data to generator program coding.
                            FRQ_GAIN_2.LowByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 40 Then


                            'load factory configuration data to generator program coding.
                            FRQ_GAIN_2.HighByte = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))

                        ElseIf tabIdx = 41 Then


                            'load factory configuration data to generator program coding.
                        parWithMains = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 42 Then


                            'load factory configuration data to generator program coding.
                        OutputPower = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                        ElseIf tabIdx = 43 Then


                            'load factory configuration data to generator program coding.
                        OutputPowerFactor = formatDataValueReverse(ctrl.Text, operatingModeTypes(tabIdx))
                    End If

                    End If
            Next

            ' This write runs only for the save asked for; none when reading pages 1 and 2 failed.
            If saveParametersToFile = True Then
                overWriteProgramMessageFile()
            ElseIf saveParametersToDevice = True Then
                overWriteProgramMessage()

            End If

        End Try


    End Sub

End Class
