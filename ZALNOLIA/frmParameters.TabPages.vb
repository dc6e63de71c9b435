' Builds the parameter form's tab-page controls at run time and converts stored parameter values
' to and from what the operator sees. The create routines each make a dropdown or labels, place
' them by a row index, preselect the entry matching the stored number and add them to a page of
' TabControl1. formatDataValue turns a raw value and a type code into a scaled display number,
' formatDataValueReverse undoes the scaling, formatDataUnit picks the unit text, and assignLimits
' clamps an entered value using a limit string whose bound is run through formatDataValue. Option
' Strict Off is relied on for the implicit string and number conversions throughout.
Option Strict Off
Option Explicit On
Partial Public Class frmParameters
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Enables the three weekly schedule dropdowns made by createTabControlWorkout; as a field it
    ''' is False until set, so those dropdowns show but can't be changed until then.
    ''' </summary>
    Private showWeeklySchedule As Boolean

    'create a relay definition dropdown on the screen
    Private Sub createTabControlRelDef(ByVal controlName As String, ByVal title As String, ByVal ownerTabIndex As Integer, ByVal xPosition As Integer, ByVal Index As Integer, ByVal relValue As Integer)
        Dim newLbl As New System.Windows.Forms.Label
        Dim newCmb As New System.Windows.Forms.ComboBox
        Dim newTxt As New System.Windows.Forms.TextBox
        ' lineNumber starts at 0 and keeps counting across all the loops, so each item's prefix
        ' equals its position in the list.
        Dim ii, lineNumber As Integer

        With newCmb

            .Name = "cmb" & controlName
            .Left = xPosition
            ' Rows are 22 pixels apart, starting 10 pixels from the top of the page.
            .Top = (Index * 22) + 10
            .Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 185
            .DropDownStyle = ComboBoxStyle.DropDownList
            'relay definitions
            For ii = 0 To UBound(relayList) - 1
                ' Pads with zeros and keeps the last three characters: lineNumber 7 gives "0007",
                ' then "007".
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":" & relayList(ii))
                lineNumber = lineNumber + 1
            Next
            For ii = 0 To 7
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":Shutdown Dig.Inp. : " & ii)
                lineNumber = lineNumber + 1
            Next
            For ii = 0 To 23
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":" & "ALM:" & internalAlarmDefinitions(ii))
                lineNumber = lineNumber + 1
            Next
            For ii = 0 To 7
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":Loaddump Dig.Inp. : " & ii)
                lineNumber = lineNumber + 1
            Next
            For ii = 24 To 47
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":" & "LDP:" & internalAlarmDefinitions(ii))
                lineNumber = lineNumber + 1
            Next
            For ii = 0 To 7
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":Warning Dig.Inp. : " & ii)
                lineNumber = lineNumber + 1
            Next
            For ii = 48 To 71
                .Items.Add(("000" & lineNumber).Substring(("000" & lineNumber).Length - 3, 3) & ":" & "WRN:" & internalAlarmDefinitions(ii))
                lineNumber = lineNumber + 1
            Next
            .SelectedIndex = relValue
            .Visible = True
            ' Whether the operator may change it depends on showInputRelayParam, not on
            ' showWeeklySchedule.
            .Enabled = showInputRelayParam
            .BringToFront()
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newCmb)

        With newLbl
            .AutoSize = True
            .Visible = True
            .Text = title
            .Left = xPosition - 65
            ' Centres the label vertically against the dropdown; the label sits 65 pixels to its
            ' left.
            .Top = newCmb.Top + ((newCmb.Height - newLbl.Height) / 2)
            ' newTxt is never added to the form; it only supplies the default TextBox font.
            .Font = newTxt.Font
            .BringToFront()
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newLbl)

    End Sub

    'create a textbox to show the counter on the screen
    Private Sub createTabControlCounters(ByVal ownerTabIndex As Integer, ByVal controlName As String, ByVal title As String, ByVal value As String, ByVal index As Integer, ByVal xPosition As Integer, ByVal unit As String)
        Dim newLbl As New System.Windows.Forms.Label
        Dim newLblUnit As New System.Windows.Forms.Label

        Dim newValueLbl As New System.Windows.Forms.Label

        With newValueLbl
            ' Named with a txt prefix plus controlName and index even though it is a Label, so
            ' code looking it up by name must use that form.
            .Name = "txt" & controlName & index
            .Text = value
            .AutoSize = True
            .Left = xPosition
            .Top = (index * 14) + 10
            .Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
        End With

        With newLbl
            .AutoSize = True
            .Visible = True
            .Text = title.Trim
            .Left = xPosition - 150
            .Top = newValueLbl.Top + ((newValueLbl.Height - newLbl.Height) / 2)
            .Font = newValueLbl.Font
            .BringToFront()
            .AutoSize = True
        End With

        With newLblUnit
            .AutoSize = True
            .Visible = True
            .Text = unit
            ' The unit is placed from the value label's width at this moment, before the label is
            ' added to the page.
            .Left = newValueLbl.Left + newValueLbl.Width + 5
            .Top = newLbl.Top
            .Font = newValueLbl.Font
            .BringToFront()
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newValueLbl)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newLbl)
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newLblUnit)

    End Sub

    'create a selectable list to set weekly time
    Private Sub createTabControlWorkout(ByVal controlName As String, ByVal title As String, ByVal ownerTabIndex As Integer, ByVal xPosition As Integer, ByVal Index As Integer, ByVal value As Integer)
        Dim newLbl As New System.Windows.Forms.Label
        Dim newCmb As New System.Windows.Forms.ComboBox
        Dim ii As Integer
        ' Day names come from the resource string strParamDaysArray split on commas; value \ 96
        ' must be below their count or setting SelectedIndex throws.
        Dim dayNames() As String = Split(LocRM.GetString("strParamDaysArray"), ",")
        Dim twoDigitText As String

        With newCmb
            .Name = "cmb" & controlName & Index & "1"
            .Left = xPosition
            ' Index Mod 23 wraps the row after 23 entries, so Index 23 shares the row of Index 0
            ' at the same xPosition.
            .Top = ((Index Mod 23) * 22) + 10
            .Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 80
            .DropDownStyle = ComboBoxStyle.DropDownList
            For ii = LBound(dayNames) To UBound(dayNames)
                .Items.Add(dayNames(ii))
            Next
            .Enabled = showWeeklySchedule
            .SelectedIndex = value \ 96
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newCmb)

        With newLbl
            .AutoSize = True
            .Visible = True
            .Text = title
            .Left = xPosition - 45
            .Top = newCmb.Top + ((newCmb.Height - newLbl.Height) / 2)
            .Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .BringToFront()
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newLbl)

        newCmb = New System.Windows.Forms.ComboBox
        With newCmb
            .Name = "cmb" & controlName & Index & "2"
            .Left = xPosition + 85
            .Top = ((Index Mod 23) * 22) + 10
            .Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 40
            .Enabled = showWeeklySchedule
            For ii = 0 To 23
                ' Prefixes "00" and keeps two characters, so 5 becomes "05".
                twoDigitText = "00" & ii
                .Items.Add(twoDigitText.Substring(twoDigitText.Length - 2))
            Next
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = (value Mod 96) \ 4
            .Visible = True
            .BringToFront()
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newCmb)

        newCmb = New System.Windows.Forms.ComboBox
        With newCmb
            .Name = "cmb" & controlName & Index & "3"
            .Left = xPosition + 130
            .Top = ((Index Mod 23) * 22) + 10
            .Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            .Width = 40
            .Enabled = showWeeklySchedule
            ' Four entries, 00, 15, 30 and 45, so value Mod 4 picks the quarter.
            For ii = 0 To 45 Step 15
                twoDigitText = "00" & ii
                .Items.Add(twoDigitText.Substring(twoDigitText.Length - 2))
            Next
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = value Mod 4
            .Visible = True
            .BringToFront()
        End With
        TabControl1.TabPages(ownerTabIndex).Controls.Add(newCmb)

    End Sub

    'check for predefined limits
    Private Function assignLimits(ByVal limitValue As String, ByVal currentValue As String) As String
        Dim endLimit As Integer
        Dim startLimit As Integer
        Dim dataType As String
        Dim limits() As String
        Dim pos As Integer

        ' InStr is 1-based, so pos is the position of the first underscore, and 0 when there is
        ' none.
        pos = InStr(limitValue, "_")
        If Not IsNothing(limitValue) Then
            Try
                If pos > 0 Then
                    dataType = limitValue.Substring(pos, limitValue.Length - pos)
                    limits = Split(limitValue.Substring(0, pos - 1), "_")
                    startLimit = 0
                    ' endLimit is an Integer, so the scaled bound is rounded to a whole number.
                    endLimit = formatDataValue(CDbl(limits(0)), dataType)
                End If
                'assing the limits acoording to the data type defined 
                If CDbl(currentValue) >= startLimit Then
                    If CDbl(currentValue) <= endLimit Then
                        assignLimits = currentValue
                    Else
                        assignLimits = endLimit
                    End If
                Else
                    assignLimits = startLimit
                End If
            Catch ex As Exception
                assignLimits = 0
            End Try
        Else
            assignLimits = currentValue
            Exit Function
        End If
    End Function

    'convert displayed data to the real value depending on the data type
    Private Function formatDataValue(ByVal data As Integer, ByVal dataType As Integer) As Double
        Dim mask As Integer
        Dim fieldSelector As Integer
        Dim dataMask As Integer
        Dim factor As Double = 1
        Dim fieldValue As Integer = 0
        Dim digits As String

        mask = loByte(dataType)
        dataMask = loNibble(mask)
        fieldSelector = hiNibble(mask)

        ' loNibble values not listed keep the initial factor of 1; 6 and 7 also mean 1.
        Select Case dataMask
            Case 0
                factor = 1
            Case 1 '0.5
                factor = 2
            Case 2
                factor = 0.5
            Case 3
                factor = 10
            Case 4
                factor = 0.1
            Case 5 '0.2
                factor = 0.2
            Case 6
                factor = 1
            Case 7
                factor = 1
            Case 8  '20
                factor = 20
        End Select


        ' Default, so a fieldSelector outside 0-15 shows data unchanged.
        fieldValue = data

        Select Case fieldSelector
            Case 0 'no convertion just return the high byte position
                fieldValue = data
            Case 1 'convert it to a single byte and visualize it. 1000 : 100
                digits = "0000" & Hex(data)
                ' Keeps the last two hex digits and relies on implicit conversion of the "&H" text
                ' to a number: data 4660 (hex 1234) gives "34", which becomes 52.
                fieldValue = "&H" & digits.Substring(digits.Length - 2, 2)
            Case 2 'show the hi nibble
                fieldValue = hiNibble(data)
            Case 3 'show the lo nibble
                fieldValue = loNibble(data)
            Case 4 To 7 'show the BYTE as BINARY 00110011 
                ' Padding and keeping the last eight characters makes the text exactly eight
                ' digits long, so the fixed offsets below stay in range.
                digits = "00000000" & cBIN(data)
                digits = digits.Substring(digits.Length - 8, 8)
                ' Picks two binary digits as text. fieldSelector 4 gives the lowest pair and fieldSelector 7
                ' the highest. With data &H33 ("00110011") and fieldSelector 4, the result is 11 as a
                ' decimal number, not 3.
                fieldValue = digits.Substring(6 - (fieldSelector - 4) * 2, 2)
            Case 8 To 15 'show the WORD as BINARY 0000000000110011
                digits = "00000000" & cBIN(data)
                digits = digits.Substring(digits.Length - 8, 8)
                ' Picks one binary digit. fieldSelector 8 gives bit 0 and fieldSelector 15 gives bit 7.
                fieldValue = digits.Substring(7 - (fieldSelector - 8), 1)
        End Select
        formatDataValue = FormatNumber(factor * fieldValue, 1)

    End Function
    ''' <summary>
    ''' Turns a displayed value back into a raw value for masks 0-8. For example, 23.5 with mask 4
    ''' gives 235. The fieldSelector nibble is not reversed here.
    ''' </summary>
    Private Function formatDataValueReverse(ByVal data As Double, ByVal dataType As Integer) As Double
        Dim mask As Integer
        Dim dataMask As Integer
        Dim factor As Double = 1

        mask = loByte(dataType)
        dataMask = loNibble(mask)

        ' Each factor is the reciprocal of the one formatDataValue uses for the same loNibble, so
        ' for fieldSelector 0 a value shown and read back returns the raw value, up to the
        ' one-decimal rounding in formatDataValue.
        Select Case dataMask
            Case 0
                factor = 1
            Case 1 '0.5
                factor = 0.5
            Case 2
                factor = 2
            Case 3
                factor = 0.1
            Case 4
                factor = 10
            Case 5 '0.2
                factor = 5
            Case 6
                factor = 1
            Case 7
                factor = 1
            Case 8  '20
                factor = 0.05
        End Select

        formatDataValueReverse = factor * data

    End Function


    'create unit string from the given data 
    Private Function formatDataUnit(ByVal data As Integer) As String
        Dim unitByte As Integer

        unitByte = hiByte(data)
        formatDataUnit = ""

        Select Case unitByte
            Case 0
                formatDataUnit = "V"
            Case 1
                formatDataUnit = "A"
            Case 2
                formatDataUnit = "Hz"
            Case 3
                formatDataUnit = "bar"
            Case 4
                formatDataUnit = "°C"
            Case 5
                formatDataUnit = "%"
            Case 6
                formatDataUnit = "rpm"
            Case 7
                formatDataUnit = "KW"
            Case 8
                formatDataUnit = "sec"
                If language = "tr" Then formatDataUnit = "sn"
            Case 9
                formatDataUnit = "min"
                If language = "tr" Then formatDataUnit = "dak"
            Case 10
                formatDataUnit = "hour"
                If language = "tr" Then formatDataUnit = "saat"
            Case 11
                formatDataUnit = "day"
                If language = "tr" Then formatDataUnit = "gün"
            Case 12
                formatDataUnit = ""
            Case 13
                formatDataUnit = "ohms"
                If language = "tr" Then formatDataUnit = "ohm"
            Case 14
                formatDataUnit = "°"
            Case 15
                formatDataUnit = ""
        End Select

    End Function

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Marks the parameters for sending to the device rather than to a file, then restores them
        ' (which clears the flags when an entry fails). The form then closes.
        saveParametersToDevice = True
        saveParametersToFile = False
        restoreParameters()
        Me.Close()
    End Sub

End Class
