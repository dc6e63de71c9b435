' Builds a settings form whose tab pages are filled at run time with labelled boxes for every
' device parameter, and keeps each edited value inside its limit. initComponents first calls
' getParameters, which reloads the language-dependent parameter names and their hex type and limit
' codes from an XML file beside the executable. It then walks the shared parameter arrays and
' calls the createTabControl overloads and their sensor and input-definition variants, one call
' per box. Numeric boxes record their limit in limitsByName through getLimits, and textChanges
' reads it back when focus leaves a box. The show flags and passwordNo must be set before
' initComponents runs, because each box reads them once, when it is created.
Option Explicit On
Partial Public Class frmParameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pages are addressed by position: 0 general, 1 factory configuration, 2 input and relay
    ''' definitions, 3 sensor curves, 4 operating mode, 5 counters and journal.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    ''' <summary>
    ''' A password box is shown only when the digit ending its title is at most this number, so a
    ''' value of 2 shows passwords 1 and 2.
    ''' </summary>
    Dim passwordNo As Integer
    ''' <summary>
    ''' Each show flag sets Enabled on the boxes of one page when they are built; changing a flag
    ''' later does not affect boxes that already exist.
    ''' </summary>
    Dim showGenParam As Boolean
    Dim showFactoryParam As Boolean
    Dim showStringParam As Boolean
    Dim showSensorParam As Boolean
    Dim showOperatingParam As Boolean
    Dim showInputRelayParam As Boolean

    'Redefine of parameters because can change with language selection
    Private Sub getParameters()
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dr As DataRow()
        Dim drow As DataRow
        Dim sArr() As String
        Dim I As Integer

        ' If the file is missing, nothing is reloaded and the shared arrays keep whatever they
        ' held before.
        If System.IO.File.Exists(Application.StartupPath & "/J89Y01A.xml") Then
            ds.ReadXml(Application.StartupPath & "/J89Y01A.xml")
            dt = ds.Tables(3)
            ' The filter "1=1" matches every row of the fourth table.
            dr = dt.Select("1=1")
            If dr.Length >= 1 Then
                For Each drow In dr
                    ' The arrays are reset for every row, so when the table has several rows only
                    ' the last row's lists remain.
                    ReDim generatorParameters(0)
                    ReDim generatorProgramTypes(0)
                    ReDim generatorParameterLimits(0)
                    ReDim factoryConfiguration(0)
                    ReDim factoryConfigTypes(0)
                    ReDim factoryConfigLimits(0)
                    ReDim operatingMode(0)
                    ReDim operatingModeTypes(0)
                    ReDim operatingModeLimits(0)
                    ReDim generalCounters(0)
                    Debug.Write(drow("generatorparameters_" & language))
                    ' The column name carries the language code as a suffix, so language "tr"
                    ' reads "generatorparameters_tr"; the type and limit columns below have no
                    ' suffix and are shared by all languages.
                    sArr = Split(drow("generatorparameters_" & language), ",")
                    ' Each element is written and the array then grows by one, so "a,b,c" leaves
                    ' indexes 0 to 3 with index 3 empty; callers therefore loop to UBound minus
                    ' one.
                    For I = 0 To UBound(sArr)
                        generatorParameters(I) = sArr(I)
                        Debug.Write(generatorParameters(I))
                        ReDim Preserve generatorParameters(UBound(generatorParameters) + 1)
                    Next
                    sArr = Split(drow("generatorprogramtypes"), ",")
                    For I = 0 To UBound(sArr)
                        ' The "&H" prefix lets Visual Basic's string-to-number conversion read
                        ' each code as hexadecimal when it is later passed as an Integer type or
                        ' limit.
                        generatorProgramTypes(I) = "&H" & sArr(I)
                        ReDim Preserve generatorProgramTypes(0 To UBound(generatorProgramTypes) + 1)
                    Next
                    sArr = Split(drow("generatorparameterlimits"), ",")
                    For I = 0 To UBound(sArr)
                        generatorParameterLimits(I) = "&H" & sArr(I)
                        ReDim Preserve generatorParameterLimits(0 To UBound(generatorParameterLimits) + 1)
                    Next
                    sArr = Split(drow("factoryconfiguration_" & language), ",")
                    For I = 0 To UBound(sArr)
                        factoryConfiguration(I) = sArr(I)
                        ReDim Preserve factoryConfiguration(UBound(factoryConfiguration) + 1)
                    Next
                    sArr = Split(drow("factoryconfigtypes"), ",")
                    For I = 0 To UBound(sArr)
                        factoryConfigTypes(I) = "&H" & sArr(I)
                        ReDim Preserve factoryConfigTypes(0 To UBound(factoryConfigTypes) + 1)
                    Next
                    sArr = Split(drow("factoryconfiglimits"), ",")
                    For I = 0 To UBound(sArr)
                        factoryConfigLimits(I) = "&H" & sArr(I)
                        ReDim Preserve factoryConfigLimits(0 To UBound(factoryConfigLimits) + 1)
                    Next
                    sArr = Split(drow("operatingmode_" & language), ",")
                    For I = 0 To UBound(sArr)
                        operatingMode(I) = sArr(I)
                        ReDim Preserve operatingMode(UBound(operatingMode) + 1)
                    Next
                    sArr = Split(drow("operatingmodetypes"), ",")
                    For I = 0 To UBound(sArr)
                        operatingModeTypes(I) = "&H" & sArr(I)
                        ReDim Preserve operatingModeTypes(0 To UBound(operatingModeTypes) + 1)
                    Next
                    sArr = Split(drow("operatingmodelimits"), ",")
                    For I = 0 To UBound(sArr)
                        operatingModeLimits(I) = "&H" & sArr(I)
                        ReDim Preserve operatingModeLimits(0 To UBound(operatingModeLimits) + 1)
                    Next
                    sArr = Split(drow("generalcounters_" & language), ",")
                    For I = 0 To UBound(sArr)
                        generalCounters(I) = sArr(I)
                        ReDim Preserve generalCounters(UBound(generalCounters) + 1)
                    Next
                Next
            End If
            ' The DataSet is emptied and released here; the parsed values now exist only in the
            ' shared arrays.
            ds.Clear()
            ds = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Numeric overload: shows byteValue formatted by its type code and records the box's limit.
    ''' Boxes run in columns of 25 rows; the caller moves each further column 270 pixels right.
    ''' </summary>
    Private Sub createTabControl(ByVal controlName As String, ByVal title As String, ByVal typeData As Integer, ByVal ownerTabIndex As Integer, ByVal xPosition As Integer, ByVal Index As Integer, ByVal byteValue As Integer)
        Dim _label, _unitLabel As Label
        Dim _textBox As TextBox
        _label = New Label()
        _unitLabel = New Label()
        _textBox = New TextBox()

        With _textBox
            .Name = "txt" & controlName & Index
            .Text = formatDataValue(byteValue, typeData)
            .Left = xPosition
            ' Index 27 gives row 27 Mod 25 = 2, so Top is 2 * 22 + 10 = 54.
            .Top = (Index Mod 25) * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 40
            .TextAlign = HorizontalAlignment.Right
            ' The limit is recorded before the Leave handler is attached, so the first Leave
            ' already finds it.
            getLimits(controlName, .Name, Index, typeData)
            AddHandler .Leave, AddressOf textChanges
            .Visible = True

            If controlName = "gen" Then
                .Enabled = showGenParam
            ElseIf controlName = "con" Then
                .Enabled = showFactoryParam
                ' On the factory page, boxes 34, 39, 43 and 50 stay read-only even when factory
                ' editing is allowed.
                If Index = 34 Or Index = 39 Or Index = 43 Or Index = 50 Then .Enabled = False
            ElseIf controlName = "op_mode" Then
                .Enabled = showOperatingParam
            ElseIf controlName = "pass" Then
                ' Val reads the last character of the title, so "…Password3" gives 3; the box is
                ' shown and enabled only when passwordNo is 3 or more.
                If Val(title.Substring(title.Length - 1, 1)) <= passwordNo Then
                    .PasswordChar = "*"
                    .Visible = True
                    .Enabled = True
                Else
                    .Visible = False
                End If
            End If

            .BringToFront()
        End With

        With _label
            .AutoSize = True
            .Visible = True
            .Text = title
            .Left = xPosition - 175
            ' Centres the label vertically on the text box, using half the difference of their
            ' heights.
            .Top = _textBox.Top + (_textBox.Height - _label.Height) / 2
            .Font = _textBox.Font
            .BringToFront()
            If controlName = "pass" Then
                If Val(title.Substring(title.Length - 1, 1)) <= passwordNo Then
                    .Visible = True
                Else
                    .Visible = False
                End If
            End If


        End With

        With _unitLabel
            .AutoSize = True
            .Visible = True
            .Text = formatDataUnit(typeData)
            .Left = _textBox.Left + _textBox.Width + 5
            .Top = _label.Top
            .Font = _textBox.Font
            .BringToFront()
            If controlName = "pass" Then
                If Val(title.Substring(5, 1)) <= passwordNo Then
                    .Visible = True
                Else
                    .Visible = False
                End If
            End If
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_textBox)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_label)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_unitLabel)

    End Sub

    ''' <summary>
    ''' String overload for text values such as site id and phone numbers: 80 pixels wide, at most
    ''' 16 characters, and the raw text trimmed instead of formatted.
    ''' </summary>
    Private Sub createTabControl(ByVal controlName As String, ByVal title As String, ByVal typeData As Integer, ByVal ownerTabIndex As Integer, ByVal xPosition As Integer, ByVal Index As Integer, ByVal strValue As String)
        Dim _label, _unitLabel As Label
        Dim _textBox As TextBox
        _label = New Label()
        _unitLabel = New Label()
        _textBox = New TextBox()

        With _textBox
            .Name = "txt" & controlName & Index
            .Text = Trim(strValue)
            .Left = xPosition
            .Top = (Index Mod 25) * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            ' No getLimits call is made for these boxes, so the Leave handler finds no limit kept
            ' for them.
            AddHandler .Leave, AddressOf textChanges
            .Width = 80
            .MaxLength = 16
            .TextAlign = HorizontalAlignment.Right
            .BringToFront()
            .Enabled = showStringParam
        End With

        With _label
            .AutoSize = True
            .Visible = True
            .Text = title
            .Left = xPosition - 175
            .Top = _textBox.Top + (_textBox.Height - _label.Height) / 2
            .Font = _textBox.Font
            .BringToFront()
        End With

        With _unitLabel
            .AutoSize = True
            .Visible = True
            .Text = formatDataUnit(typeData)
            .Left = _textBox.Left + _textBox.Width + 5
            .Top = _label.Top
            .Font = _textBox.Font
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_textBox)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_label)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_unitLabel)

    End Sub

    ''' <summary>
    ''' Builds one point of a sensor curve: a numeric box, an optional row label on the left, a
    ''' heading above it and a unit text on the right.
    ''' </summary>
    Private Sub createTabControlSensor(ByVal controlName As String, ByVal title As String, ByVal label_title As String, ByVal typeData As Integer, ByVal unit As String, ByVal ownerTabIndex As Integer, ByVal xPosition As Integer, ByVal Index As Integer, ByVal strValue As String)
        Dim _label, _unitLabel, _headingLabel As Label
        Dim _textBox As TextBox
        _label = New Label()
        _unitLabel = New Label()
        _textBox = New TextBox()

        ' Every sensor box is moved 40 pixels right of the position the caller passes.
        xPosition = xPosition + 40
        With _textBox
            .Name = "txt" & controlName & Index
            ' Int converts the trimmed text to a number before formatting, so the text must be
            ' numeric.
            .Text = formatDataValue(Int(Trim(strValue)), typeData)
            .Left = xPosition
            ' Rows are not wrapped here; the caller passes row numbers from 1 to 8.
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 40
            .TextAlign = HorizontalAlignment.Right
            getLimits(controlName, .Name, Index, typeData)
            AddHandler .Leave, AddressOf textChanges
            .Visible = True
            .Enabled = showSensorParam
            .BringToFront()
        End With

        With _label
            .AutoSize = True
            .Visible = True
            .Text = title
            .Left = xPosition - 108
            ' Columns with no row label put the empty label at the box's left edge instead of 108
            ' pixels to its left.
            If title = "" Then .Left = xPosition
            .Top = _textBox.Top + (_textBox.Height - _label.Height) / 2
            .Font = _textBox.Font
            .BringToFront()
        End With

        _headingLabel = New Label()
        With _headingLabel
            .AutoSize = True
            .Visible = True
            .Text = label_title
            .Left = _textBox.Left + _textBox.Width / 2 - .Width / 2
            ' The heading sits 20 pixels above the box, so a box in row 1 (Top 32) has its heading
            ' at Top 12.
            .Top = _textBox.Top - 20
            .Font = _textBox.Font
            .BringToFront()
        End With

        With _unitLabel
            .AutoSize = True
            .Visible = True
            .Text = unit
            .Left = _textBox.Left + _textBox.Width + 5
            .Top = _label.Top
            .Font = _textBox.Font
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_textBox)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_label)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_headingLabel)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(_unitLabel)
    End Sub

    ''' <summary>
    ''' Spreads one input definition over seven drop-down lists. The low byte picks the function;
    ''' the bits of the high byte pick the other settings.
    ''' </summary>
    Private Sub createTabControlInDef(ByVal controlName As String, ByVal title As String, ByVal ownerTabIndex As Integer, ByVal xPosition As Integer, ByVal Index As Integer, ByVal indef As byteType)
        Dim _label As Label
        Dim _comboBox As ComboBox
        Dim _textBox As TextBox
        _label = New Label()
        _comboBox = New ComboBox()
        _textBox = New TextBox()
        Dim bytearray(7) As Byte
        Dim i As Integer
        Dim binstr As String

        ' The binary text from cBIN for the high byte is padded with zeros on the left and cut to
        ' its last eight digits, so a result of "101" becomes "00000101".
        binstr = ("00000000" + cBIN(indef.HighByte)).Substring(("00000000" + cBIN(indef.HighByte)).Length - 8, 8)
        binstr = binstr.Substring(Len(binstr) - 8, 8)
        For i = 0 To 7
            ' Reversing the characters puts the least significant bit at index 0, so "00000101"
            ' gives bytearray(0) = 1, bytearray(1) = 0 and bytearray(2) = 1.
            bytearray(i) = binstr.Substring(7 - i, 1)
        Next i

        With _comboBox
            .Name = "cmb" & controlName & Index & "1"
            .Left = xPosition
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 165
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' The last element of indefDefinitions is left out of the list.
            For i = 0 To UBound(indefDefinitions) - 1
                .Items.Add(CStr(i) + ":" + indefDefinitions(i))
            Next
            ' The low byte is used directly as the list position, so it must be smaller than the
            ' number of items.
            .SelectedIndex = indef.LowByte
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

        With _label
            .AutoSize = True
            .Visible = True
            .Text = title
            .Left = xPosition - 65
            .Top = _comboBox.Top + (_comboBox.Height - _label.Height) / 2
            .Font = _textBox.Font
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_label)

        _comboBox = Nothing
        _comboBox = New ComboBox()
        With _comboBox
            .Name = "cmb" & controlName & Index & "2"
            .Left = xPosition + 170
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 90
            ' Item lists exist only for language "en" or "tr"; for any other language this list is
            ' empty and setting SelectedIndex fails.
            If language = "en" Then
                .Items.Add("0:Stop")
                .Items.Add("1:Load Dump")
                .Items.Add("2:Warning")
                .Items.Add("3:Not Used")
            ElseIf language = "tr" Then
                .Items.Add("0:Stop")
                .Items.Add("1:Yük Atma")
                .Items.Add("2:Uyarý")
                .Items.Add("3:Kullaným Dýþý")
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' Bits 1 and 0 are joined as a two-digit binary number: bits "1" and "0" give "10",
            ' which is 2, the third item.
            .SelectedIndex = Convert.ToInt16(CStr(bytearray(1)) + CStr(bytearray(0)), 2)
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

        _comboBox = New ComboBox()
        With _comboBox
            .Name = "cmb" & controlName & Index & "3"
            .Left = xPosition + 170 + 95
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 60
            If language = "en" Then
                .Items.Add("0:1 sec")
                .Items.Add("1:4 sec")
            ElseIf language = "tr" Then
                .Items.Add("0:1 sn")
                .Items.Add("1:4 sn")
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' Bits 2 to 6 each choose between two items in the lists that follow; bit 7 has no
            ' list.
            .SelectedIndex = bytearray(2)
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

        _comboBox = New ComboBox()
        With _comboBox
            .Name = "cmb" & controlName & Index & "4"
            .Left = xPosition + 330
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 125
            If language = "en" Then
                .Items.Add("0:Always")
                .Items.Add("1:On engine running")
            ElseIf language = "tr" Then
                .Items.Add("0:Daima Devrede")
                .Items.Add("1:Motor Çalýþýnca")
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = bytearray(3)
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

        _comboBox = New ComboBox()
        With _comboBox
            .Name = "cmb" & controlName & Index & "5"
            ' The lists sit at offsets 0, 170, 265, 330, 460, 565 and 620 from xPosition.
            .Left = xPosition + 170 + 120 + 170
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 100
            If language = "en" Then
                .Items.Add("0:Non latching")
                .Items.Add("1:Latching")
            ElseIf language = "tr" Then
                .Items.Add("0:Kilitlemesiz")
                .Items.Add("1:Kilitlemeli")
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = bytearray(4)
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

        _comboBox = New ComboBox()
        With _comboBox
            .Name = "cmb" & controlName & Index & "6"
            .Left = xPosition + 170 + 120 + 170 + 105
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 50
            .Items.Add("0:NO")
            .Items.Add("1:NC")
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = bytearray(5)
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

        _comboBox = New ComboBox()
        With _comboBox
            .Name = "cmb" & controlName & Index & "7"
            .Left = xPosition + 170 + 120 + 170 + 105 + 55
            .Top = Index * 22 + 10
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 70
            If language = "en" Then
                .Items.Add("0:bat (-)")
                .Items.Add("1:bat (+)")
            ElseIf language = "tr" Then
                .Items.Add("0:akü (-)")
                .Items.Add("1:akü (+)")
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = bytearray(6)
            .Visible = True
            .Enabled = showInputRelayParam
            .BringToFront()
        End With

        TabControl1.TabPages(ownerTabIndex).Controls.Add(_comboBox)

    End Sub

    ''' <summary>
    ''' Builds the tabs from the parameter definitions and the values read from the device or file,
    ''' in the order restoreParameters and sendToPrinter walk them back.
    ''' </summary>
    Private Sub initComponents()
        Dim I As Integer
        Dim values() As Integer
        Dim sensor As sensorType
        Dim sensorNames() As String = {"lblCoolantTemp", "lblOilTemp", "lblOilPress", "lblFuelLevel"}
        Dim sensorUnits() As String = {"°C", "°C", "bar", "%"}
        Dim sensorTypes() As Integer = {&H400, &H400, &H304, &HF00}
        Dim counters() As Double = {RUNCNT, SERCNT_R, SERCNT_D, TOTAL_KW, TOTAL_KVA, TOTAL_KVAR, ENG_CRANK, GEN_RUN, GEN_LOAD}
        Dim counterUnits() As String = {formatDataUnit(&HA00), formatDataUnit(&HA00), formatDataUnit(&HB00), "kWh", "kVAh", "kVArh", "", "", ""}

        ' Must run before the loops below, which index the name, type and limit arrays it fills.
        getParameters()

        'general settings page: GEN low and high bytes, the second language, strings, passwords
        For I = 0 To UBound(generatorParameters) - 1
            ' Even boxes show the low byte and odd boxes the high byte of the same GEN word, so
            ' box 7 shows GEN(3).HighByte; boxes above 25 show secLangEnable instead.
            createTabControl("gen", generatorParameters(I), generatorProgramTypes(I), 0, 185 + (I \ 25) * 270, I, If(I > 25, secLangEnable, If(I Mod 2 = 0, GEN(I \ 2).LowByte, GEN(I \ 2).HighByte)))
        Next
        ' Indexes 27 to 32 wrap to rows 2 to 7 of the second column at x 455.
        createTabControl("str", "300:" & LocRM.GetString("strGenSiteId"), &HC00, 0, 455, 27, SITE_ID)
        createTabControl("str", "416:" & LocRM.GetString("strGenTel"), &HC00, 0, 455, 28, TELNO1)
        createTabControl("str", "432:" & LocRM.GetString("strGenTel") & "2", &HC00, 0, 455, 29, TELNO2)
        For I = 1 To 3
            createTabControl("pass", "200:" & LocRM.GetString("strGenPassword") & I, &HC00, 0, 455, 29 + I, PASS(I).Value)
        Next
        'workout plan: on and off times in turn
        For I = 0 To UBound(WORKOUT)
            ' Titles alternate ON and OFF starting at 400, and a new 220-pixel column starts every
            ' 23 entries.
            createTabControlWorkout("work", (400 + I) & If(I Mod 2 = 0, " ON", " OFF"), 0, 620 + (I \ 23) * 220, I, WORKOUT(I).Value)
        Next

        'factory configuration page, in the order of the box numbers restoreParameters reads
        values = New Integer() {CON(15).HighByte, CURR_T, CON(0).HighByte, CON(1).LowByte, CON(1).HighByte, CON(2).LowByte, CON(2).HighByte, _
            CON(3).LowByte, CON(3).HighByte, CON(4).LowByte, CON(4).HighByte, CON(5).LowByte, CON(5).HighByte, CON(6).Value, CON(7).Value, _
            CON(8).Value, CON(9).Value, CON(10).Value, CON(11).LowByte, CON(12).LowByte, CON(12).HighByte, CON(13).LowByte And 3, _
            CON(13).HighByte, CON(14).LowByte, CON(14).HighByte, CON(15).LowByte, CON(13).LowByte, CON(13).LowByte, CON(13).LowByte, _
            CON(13).LowByte, CON(16).LowByte, CON(17).Value, CON(18).Value, CON(13).LowByte, CON(13).LowByte, exerciserStart, _
            excersizerDuraiton, exerciserPeriod, exerciserType, SMSenable, exerciseOn, modemCall, warningOn, InternalModem, externalDC, _
            CWord(externalDClowLimitLowByte, externalDClowLimitHighByte) \ 10, CWord(externalDChighLimitLowByte, externalDChighLimitHighByte) \ 10, _
            j1939enable, j1939brand, j1939model, modbusAddress, maxRunTime, gasDelay \ 2, psiOilPressure, Ftemp, voltageTransforRatio}
        For I = 0 To UBound(values)
            createTabControl("con", factoryConfiguration(I), factoryConfigTypes(I), 1, 185 + (I \ 25) * 270, I, values(I))
        Next

        'input definitions, then relay definitions in two columns below them
        For I = 0 To UBound(INDEF)
            ' Input definitions take rows from 0 down in one column at x 70.
            createTabControlInDef("indef", "INDEF" & I, 2, 70, I, INDEF(I))
        Next
        For I = 0 To UBound(RELDEF)
            ' Mod binds tighter than +, so relay 13 goes to row 9 + 1 = 10 in the second column at
            ' x 400.
            createTabControlRelDef("reldef" & I, "RELDEF" & I, 2, 70 + (I \ 12) * 330, 9 + I Mod 12, RELDEF(I))
        Next

        'sensor curves: per sensor eight resistance and value pairs
        For I = 0 To 63
            ' SENSOR1 holds the first two curves and SENSOR2 the last two; (I Mod 32) \ 2 gives 0
            ' to 15. For I = 37 this is SENSOR2(2), the value box of sensor 2 (oil pressure), in
            ' row 3 at x 665.
            sensor = If(I < 32, SENSOR1, SENSOR2)((I Mod 32) \ 2)
            ' Even steps create the resistance box and odd steps the value box of the same point,
            ' so each point gets two adjacent boxes.
            If I Mod 2 = 0 Then
                createTabControlSensor("SENSOR" & (I \ 16 + 1) & "_R", If(I < 16, CStr(I \ 2 + 1), ""), If(I Mod 16 = 0, LocRM.GetString("lblResValue"), ""), &HD00, "ohm", 3, 80 + (I \ 16) * 250, (I Mod 16) \ 2 + 1, CStr(sensor.Resistor))
            Else
                createTabControlSensor("SENSOR" & (I \ 16 + 1) & "_V", "", If(I Mod 16 = 1, LocRM.GetString(sensorNames(I \ 16)), ""), sensorTypes(I \ 16), sensorUnits(I \ 16), 3, 165 + (I \ 16) * 250, (I Mod 16) \ 2 + 1, CStr(sensor.Value))
            End If
        Next

        'operating mode page, in the order of the box numbers restoreParameters reads
        values = New Integer() {OP_MODE.LowByte, OP_MODE.LowByte, OP_MODE.LowByte, OP_MODE.LowByte, OP_MODE.LowByte, OP_MODE.LowByte, _
            OP_MODE.LowByte, OP_MODE.HighByte, SOFT_TMR.LowByte, FRQ_LIM.LowByte, FRQ_LIM.HighByte, SYN_LIM.LowByte, SYN_LIM.HighByte, _
            FRQ_STR.LowByte, FRQ_STR.HighByte, FRQ_GAIN.LowByte, FRQ_GAIN.HighByte, SOFT_TMR.HighByte, KW_RAMP.LowByte, KW_RAMP.HighByte, _
            KW_GAIN.LowByte, KW_GAIN.HighByte, OPMOD_00.LowByte, PAR_TIM.LowByte, REVERSE.LowByte, PAR_TIM.HighByte, VECTOR.LowByte, _
            OP_MODE.LowByte, MAINS_POW.LowByte, ENG_START.LowByte, ENG_STOP.LowByte, VECTOR.HighByte, VECTOR.HighByte, VECTOR.HighByte, _
            VECTOR.HighByte, DUAL_START.LowByte, DUAL_START.HighByte, DUAL_STOP.LowByte, DUAL_STOP.HighByte, FRQ_GAIN_2.LowByte, _
            FRQ_GAIN_2.HighByte, parWithMains, OutputPower, OutputPowerFactor}
        For I = 0 To UBound(values)
            createTabControl("op_mode", operatingMode(I), operatingModeTypes(I), 4, 185 + (I \ 25) * 270, I, values(I))
        Next

        'counters, then the journal
        For I = 0 To UBound(counters)
            ' Counter values are converted to text, and each unit is matched by position with the
            ' counter list.
            createTabControlCounters(5, "cnt", generalCounters(I), CStr(counters(I)), I, 160, counterUnits(I))
        Next
        ' The loop stops one short of UBound(JOURNALS); each entry shows its date and time, ten
        ' spaces, then its type and definition.
        For I = 0 To UBound(JOURNALS) - 1
            With JOURNALS(I)
                createTabControlCounters(5, "jr", "JOURNAL" & I, .Day & "." & .Month & "." & .Year & " " & .Hour & ":" & .Minute & ":" & .Second & Space(10) & .Type & " " & .Definition, I, 560, "")
            End With
        Next
    End Sub

    ''' <summary>
    ''' Keeps the limit of one parameter box in limitsByName as "limit_type", the form assignLimits
    ''' reads. Boxes of other pages keep none.
    ''' </summary>
    Private Sub getLimits(ByVal controlName As String, ByVal boxName As String, ByVal Index As Integer, ByVal typeData As Integer)
        Dim limits() As Integer = Nothing

        ' Only the general, factory and operating mode pages have limit arrays; any other name
        ' leaves limits as Nothing and keeps nothing.
        Select Case controlName
            Case "gen"
                limits = generatorParameterLimits
            Case "con"
                limits = factoryConfigLimits
            Case "op_mode"
                limits = operatingModeLimits
        End Select
        ' Both parts are written in decimal, so limit 100 with type 1280 is kept as "100_1280"; a
        ' box built again under the same name replaces its entry.
        If Not IsNothing(limits) Then limitsByName(boxName) = limits(Index) & "_" & typeData
    End Sub

    ''' <summary>
    ''' Brings a parameter box back within its limits when focus leaves it. A box without a kept
    ''' limit reads Nothing, which assignLimits passes through.
    ''' </summary>
    Private Sub textChanges(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Handles Leave for every text box the create routines build; the box's name is the key
        ' for its limit, and the returned text replaces what the user typed.
        sender.Text = assignLimits(limitsByName(sender.Name), sender.Text)
    End Sub

    ''' <summary>
    ''' Pads text with pad (or cuts it) to width characters, for the printed lists.
    ''' </summary>
    Private Function formatParameterLabel(ByVal text As String, ByVal width As Integer, Optional ByVal pad As Char = " "c) As String
        ' "Voltage" with width 4 gives "Volt"; with width 10 it gives "Voltage" followed by three
        ' pad characters.
        If text.Length >= width Then Return text.Substring(0, width)
        Return text.PadRight(width, pad)
    End Function

End Class
