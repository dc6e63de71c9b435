' Edits the display settings of gauges stored in J89Y01A.xml and previews them on three test gauge
' controls, one for each gauge type 1, 2 and 3. On load, loadGaugeTypes fills the list from the
' file's first table. Picking an entry makes getGaugeParameters copy that row into the combo boxes
' and text boxes and push the values to all three controls through updateGauge, after which only
' the control matching the row's type is shown and placed. The fields activeGaugeName and
' activeGaugeType carry the selection through these steps. Leaving a text box applies its value to
' the previews at once, and the update button pushes every value again and writes the row back to
' the file.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Data


Public Class frmGaugeSettings
    Inherits System.Windows.Forms.Form

    Dim fs As FileStream
    Dim sr As StreamReader
    Dim sw As StreamWriter
    Dim chkNames As Scripting.Dictionary    ' This collection will contain the item names
    ''' <summary>
    ''' Set from the selected list item's ItemData; it is the key updateGaugeParameters uses to find
    ''' the row to write.
    ''' </summary>
    Dim activeGaugeName As String
    ''' <summary>
    ''' Set by getGaugeParameters from the row's type column and read by setGaugeType and
    ''' positionControl, so it must be loaded before they run; if no row matches, it keeps the
    ''' previous selection's value.
    ''' </summary>
    Dim activeGaugeType As Short

    Private Sub frmGaugeSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate listbox 
        loadGaugeTypes()

        ' Initialize form; without the file, or with no gauge of type 1 to 3, the list stays empty
        ' and nothing is selected.
        If lstGaugeType.Items.Count > 0 Then lstGaugeType.SelectedIndex = 0
        ' These settings come after SelectedIndex = 0, so they are applied after the selection
        ' handler has already loaded and drawn the first gauge.
        ctlTestGauge2.border = 0
        ctlTestGauge2.setUnitOfMeasure(" ")
        ctlTestGauge2.showGaugeType(False)
        ctlTestGauge3.setUnitOfMeasure(" ")
        ctlTestGauge3.showGaugeType(False)

    End Sub


    ''' <summary>
    ''' Shows exactly one of the three preview controls; a value outside 1 to 3 changes no
    ''' visibility.
    ''' </summary>
    Private Sub setGaugeType(ByVal gaugeType As Integer)
        If gaugeType = 1 Then
            ctlTestGauge1.Visible = True
            ctlTestGauge2.Visible = False
            ctlTestGauge3.Visible = False
        ElseIf gaugeType = 2 Then
            ctlTestGauge1.Visible = False
            ctlTestGauge2.Visible = True
            ctlTestGauge3.Visible = False
        ElseIf gaugeType = 3 Then
            ctlTestGauge1.Visible = False
            ctlTestGauge2.Visible = False
            ctlTestGauge3.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Centres each control horizontally in GroupBox1. For example, a width of 401 with a control
    ''' width of 200 gives 100.5, and CInt rounds half to even, so Left becomes 100.
    ''' </summary>
    Private Sub positionControl()
        ctlTestGauge1.Left = CInt((GroupBox1.Width - (ctlTestGauge1.Width)) / 2)
        ctlTestGauge1.Top = 75
        ctlTestGauge2.Left = CInt((GroupBox1.Width - (ctlTestGauge2.Width)) / 2)
        ctlTestGauge2.Top = 70
        ctlTestGauge3.Left = CInt((GroupBox1.Width - (ctlTestGauge3.Width)) / 2)
        ctlTestGauge3.Top = 105

        ' The border picture frames the active control with a 5 pixel margin: a type 1 control at
        ' Left 100, Top 75, 200 wide becomes bounds 95, 70, 210 wide and Height + 10 high. Type 2
        ' shows no border, and any other type leaves the border as it was.
        If activeGaugeType = 1 Then
            picBorder.Visible = True
            picBorder.SetBounds(ctlTestGauge1.Left - 5, ctlTestGauge1.Top - 5, ctlTestGauge1.Width + 10, ctlTestGauge1.Height + 10)
        ElseIf activeGaugeType = 2 Then
            picBorder.Visible = False
        ElseIf activeGaugeType = 3 Then
            picBorder.Visible = True
            picBorder.SetBounds(ctlTestGauge3.Left - 5, ctlTestGauge3.Top - 5, ctlTestGauge3.Width + 10, ctlTestGauge3.Height + 10)
        End If

    End Sub

    ''' <summary>
    ''' Adds one list item per row of type 1, 2 or 3 in the file's first table; rows of other types
    ''' are left out, and without the file the list stays empty.
    ''' </summary>
    Private Sub loadGaugeTypes()


        Dim strGaugeType As String = ""
        Dim active_data As New DataSet
        If File.Exists("J89Y01A.xml") Then

            active_data.ReadXml("J89Y01A.xml")

            Dim active_row() As DataRow
            Dim row As DataRow

            active_row = active_data.Tables(0).Select("type = 1 Or type = 2 Or type = 3")
            If active_row.Length >= 1 Then
                For Each row In active_row
                    ' The display text comes from the column named "text" followed by the value of
                    ' reg_language, and the row's name is kept as ItemData so the selection
                    ' handler can find the row again.
                    lstGaugeType.Items.Add(New Mylist(CStr(row("text" & reg_language)), CStr(row("name"))))
                Next
            End If

            active_data = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Loads the named gauge's row into the editing controls. Setting each combo's SelectedIndex
    ''' fires its SelectedIndexChanged handler, which turns that region's colour on for index 1 and
    ''' off otherwise.
    ''' </summary>
    Private Sub getGaugeParameters(ByVal gaugeName As String)


        Dim active_data As New DataSet
        If File.Exists("J89Y01A.xml") Then

            active_data.ReadXml("J89Y01A.xml")

            Dim active_row() As DataRow
            Dim row As DataRow

            ' Single quotes in the name are doubled so the filter literal stays intact, for
            ' example a'b becomes 'a''b'. The type condition keeps names of other gauge types from
            ' matching.
            active_row = active_data.Tables(0).Select("name='" & Replace(gaugeName, "'", "''") & "' AND (type = 1 Or type = 2 Or type = 3)")
            If active_row.Length >= 1 Then
                For Each row In active_row
                    ' CShort and CInt throw if a column is missing or holds text that cannot be
                    ' converted.
                    activeGaugeType = CShort(row("type"))
                    cmbShowUpperRed.SelectedIndex = CInt(row("drawupperred"))
                    cmbShowLowerRed.SelectedIndex = CInt(row("drawlowerred"))
                    cmbShowGreen.SelectedIndex = CInt(row("drawgreen"))
                    cmbShowYellow.SelectedIndex = CInt(row("drawyellow"))
                    txtMaximum.Text = CStr(row("maximum"))
                    txtMinimum.Text = CStr(row("minimum"))
                    txtGreenMaximum.Text = CStr(row("greenmaximum"))
                    txtGreenMinimum.Text = CStr(row("greenminimum"))
                    txtYellowMaximum.Text = CStr(row("yellowmaximum"))
                    txtYellowMinimum.Text = CStr(row("yellowminimum"))
                    txtUpperRedMinimum.Text = CStr(row("upperredminimum"))
                    txtLowerRedMaximum.Text = CStr(row("lowerredmaximum"))
                    ' Runs once per matching row, so if names repeat, the last row's values are
                    ' the ones left in the controls.
                    updateGauge()
                Next
            End If

            active_data = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Pushes every text box to all three controls, but only values that parse as numbers in the
    ''' range 0 up to but not including 10000; anything else leaves that setting of the control
    ''' unchanged. AndAlso keeps CDbl from running on text that is not numeric.
    ''' </summary>
    Private Sub updateGauge()
        'Update General Gauge Settings in the User Control
        If IsNumeric(txtMaximum.Text) AndAlso (CDbl(txtMaximum.Text) >= 0 And CDbl(txtMaximum.Text) < 10000) Then
            ' CShort rounds, so "9999.7" passes the check and is stored as 10000.
            ctlTestGauge1.maximumValue = CShort(txtMaximum.Text)
            ctlTestGauge2.maximumValue = CShort(txtMaximum.Text)
            ctlTestGauge3.maximumValue = CShort(txtMaximum.Text)
        End If

        If IsNumeric(txtMinimum.Text) AndAlso (CDbl(txtMinimum.Text) >= 0 And CDbl(txtMinimum.Text) < 10000) Then
            ctlTestGauge1.minimumValue = CShort(txtMinimum.Text)
            ctlTestGauge2.minimumValue = CShort(txtMinimum.Text)
            ctlTestGauge3.minimumValue = CShort(txtMinimum.Text)
        End If
        'Update Green Gauge Settings in the User Control
        If IsNumeric(txtGreenMaximum.Text) AndAlso (CDbl(txtGreenMaximum.Text) >= 0 And CDbl(txtGreenMaximum.Text) < 10000) Then
            ' Region limits are passed as unrounded Doubles, unlike maximum and minimum.
            ctlTestGauge1.setGreenRegionMaximum(Convert.ToDouble(txtGreenMaximum.Text))
            ctlTestGauge2.setGreenRegionMaximum(Convert.ToDouble(txtGreenMaximum.Text))
            ctlTestGauge3.setGreenRegionMaximum(Convert.ToDouble(txtGreenMaximum.Text))


        End If
        If IsNumeric(txtGreenMinimum.Text) AndAlso (CDbl(txtGreenMinimum.Text) >= 0 And CDbl(txtGreenMinimum.Text) < 10000) Then
            ctlTestGauge1.setGreenRegionMinimum(Convert.ToDouble(txtGreenMinimum.Text))
            ctlTestGauge2.setGreenRegionMinimum(Convert.ToDouble(txtGreenMinimum.Text))
            ctlTestGauge3.setGreenRegionMinimum(Convert.ToDouble(txtGreenMinimum.Text))
        End If
        'Update Yellow Gauge Settings in the User Control
        If IsNumeric(txtYellowMaximum.Text) AndAlso (CDbl(txtYellowMaximum.Text) >= 0 And CDbl(txtYellowMaximum.Text) < 10000) Then
            ctlTestGauge1.setYellowRegionMaximum(Convert.ToDouble(txtYellowMaximum.Text))
            ctlTestGauge2.setYellowRegionMaximum(Convert.ToDouble(txtYellowMaximum.Text))
            ctlTestGauge3.setYellowRegionMaximum(Convert.ToDouble(txtYellowMaximum.Text))
        End If
        If IsNumeric(txtYellowMinimum.Text) AndAlso (CDbl(txtYellowMinimum.Text) >= 0 And CDbl(txtYellowMinimum.Text) < 10000) Then
            ctlTestGauge1.setYellowRegionMinimum(Convert.ToDouble(txtYellowMinimum.Text))
            ctlTestGauge2.setYellowRegionMinimum(Convert.ToDouble(txtYellowMinimum.Text))
            ctlTestGauge3.setYellowRegionMinimum(Convert.ToDouble(txtYellowMinimum.Text))
        End If
        ' Update Red Gauge parameters
        If IsNumeric(txtUpperRedMinimum.Text) AndAlso (CDbl(txtUpperRedMinimum.Text) >= 0 And CDbl(txtUpperRedMinimum.Text) < 10000) Then
            ctlTestGauge1.setUpperRedRegionMinimum(Convert.ToDouble(txtUpperRedMinimum.Text))
            ctlTestGauge2.setUpperRedRegionMinimum(Convert.ToDouble(txtUpperRedMinimum.Text))
            ctlTestGauge3.setUpperRedRegionMinimum(Convert.ToDouble(txtUpperRedMinimum.Text))
        End If
        If IsNumeric(txtLowerRedMaximum.Text) AndAlso (CDbl(txtLowerRedMaximum.Text) >= 0 And CDbl(txtLowerRedMaximum.Text) < 10000) Then
            ctlTestGauge1.setLowerRedRegionMaximum(Convert.ToDouble(txtLowerRedMaximum.Text))
            ctlTestGauge2.setLowerRedRegionMaximum(Convert.ToDouble(txtLowerRedMaximum.Text))
            ctlTestGauge3.setLowerRedRegionMaximum(Convert.ToDouble(txtLowerRedMaximum.Text))
        End If
        'Refresh Gauge Control
        refreshGauges()

    End Sub

    ''' <summary>
    ''' Writes the editing controls back into every row whose name equals activeGaugeName, of any
    ''' type, and saves the whole DataSet to the file. Each text value is stored only if it passes
    ''' its range check; otherwise the row keeps its old value.
    ''' </summary>
    Private Sub updateGaugeParameters()


        Dim active_data As New DataSet
        If File.Exists("J89Y01A.xml") Then

            active_data.ReadXml("J89Y01A.xml")

            Dim active_row() As DataRow
            Dim row As DataRow

            active_row = active_data.Tables(0).Select("name='" & Replace(activeGaugeName, "'", "''") & "'")
            If active_row.Length >= 1 Then
                For Each row In active_row
                    ' Combo indexes are stored as they are, including -1 when nothing is selected.
                    row("drawupperred") = cmbShowUpperRed.SelectedIndex
                    row("drawlowerred") = cmbShowLowerRed.SelectedIndex
                    row("drawgreen") = cmbShowGreen.SelectedIndex
                    row("drawyellow") = cmbShowYellow.SelectedIndex

                    If IsNumeric(txtMaximum.Text) AndAlso (CDbl(txtMaximum.Text) >= 0 And CDbl(txtMaximum.Text) < 10000) Then
                        row("maximum") = txtMaximum.Text
                    End If
                    ' Minimum is the one field accepted here down to just above -100. updateGauge
                    ' and its own LostFocus check use different bounds, so a value of -50 is saved
                    ' to the file but not applied by updateGauge.
                    If IsNumeric(txtMinimum.Text) AndAlso (CDbl(txtMinimum.Text) > -100 And CDbl(txtMinimum.Text) < 10000) Then
                        row("minimum") = txtMinimum.Text
                    End If
                    If IsNumeric(txtGreenMaximum.Text) AndAlso (CDbl(txtGreenMaximum.Text) >= 0 And CDbl(txtGreenMaximum.Text) < 10000) Then
                        row("greenmaximum") = txtGreenMaximum.Text
                    End If
                    If IsNumeric(txtGreenMinimum.Text) AndAlso (CDbl(txtGreenMinimum.Text) >= 0 And CDbl(txtGreenMinimum.Text) < 10000) Then
                        row("greenminimum") = txtGreenMinimum.Text
                    End If
                    If IsNumeric(txtYellowMaximum.Text) AndAlso (CDbl(txtYellowMaximum.Text) >= 0 And CDbl(txtYellowMaximum.Text) < 10000) Then
                        row("yellowmaximum") = txtYellowMaximum.Text
                    End If
                    If IsNumeric(txtYellowMinimum.Text) AndAlso (CDbl(txtYellowMinimum.Text) >= 0 And CDbl(txtYellowMinimum.Text) < 10000) Then
                        row("yellowminimum") = txtYellowMinimum.Text
                    End If
                    If IsNumeric(txtUpperRedMinimum.Text) AndAlso (CDbl(txtUpperRedMinimum.Text) >= 0 And CDbl(txtUpperRedMinimum.Text) < 10000) Then
                        row("upperredminimum") = txtUpperRedMinimum.Text
                    End If
                    If IsNumeric(txtLowerRedMaximum.Text) AndAlso (CDbl(txtLowerRedMaximum.Text) >= 0 And CDbl(txtLowerRedMaximum.Text) < 10000) Then
                        row("lowerredmaximum") = txtLowerRedMaximum.Text
                    End If


                Next
                ' AcceptChanges commits the edited rows before WriteXml writes the whole DataSet
                ' over the file.
                active_data.AcceptChanges()
                active_data.WriteXml("J89Y01A.xml")
            Else
                ' When no row carries the active name, nothing is written and the editing controls
                ' are cleared instead.
                resetParameters()

            End If
            active_data.Clear()
            active_data = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Clears the combos, which fires their handlers and turns every region colour off, and sets
    ''' the region limits to "0". Maximum and minimum are left alone, and setting Text fires no
    ''' LostFocus, so the new zeros reach the gauges only on the next updateGauge.
    ''' </summary>
    Private Sub resetParameters()
        cmbShowUpperRed.SelectedIndex = -1
        cmbShowLowerRed.SelectedIndex = -1
        cmbShowGreen.SelectedIndex = -1
        cmbShowYellow.SelectedIndex = -1
        txtGreenMaximum.Text = "0"
        txtGreenMinimum.Text = "0"
        txtYellowMaximum.Text = "0"
        txtYellowMinimum.Text = "0"
        txtUpperRedMinimum.Text = "0"
        txtLowerRedMaximum.Text = "0"


    End Sub

    ''' <summary>
    ''' The order matters: the name must be stored before getGaugeParameters, and getGaugeParameters
    ''' sets activeGaugeType before setGaugeType and positionControl read it.
    ''' </summary>
    Private Sub lstGaugeType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGaugeType.SelectedIndexChanged

        Dim selectedItem As Mylist
        selectedItem = CType(lstGaugeType.Items.Item(lstGaugeType.SelectedIndex), Mylist)
        activeGaugeName = selectedItem.ItemData
        lblGaugeName.Text = selectedItem.Name
        ' Centres the label after its text is set, using the same half-width calculation as
        ' positionControl.
        lblGaugeName.Left = CInt((GroupBox1.Width - (lblGaugeName.Width)) / 2)
        getGaugeParameters(activeGaugeName)
        setGaugeType(activeGaugeType)
        positionControl()


    End Sub

    Private Sub cmbShowGreen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbShowGreen.SelectedIndexChanged

        ' Index 1 turns the green region colour on; every other index, including -1 from
        ' resetParameters, turns it off. The other three region combos follow the same rule.
        If cmbShowGreen.SelectedIndex = 1 Then
            ctlTestGauge1.drawGreenRegionColor(True)
            ctlTestGauge2.drawGreenRegionColor(True)
            ctlTestGauge3.drawGreenRegionColor(True)
        Else
            ctlTestGauge1.drawGreenRegionColor(False)
            ctlTestGauge2.drawGreenRegionColor(False)
            ctlTestGauge3.drawGreenRegionColor(False)
        End If


    End Sub

    Private Sub cmbShowYellow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbShowYellow.SelectedIndexChanged


        If cmbShowYellow.SelectedIndex = 1 Then
            ctlTestGauge1.drawYellowRegionColor(True)
            ctlTestGauge2.drawYellowRegionColor(True)
            ctlTestGauge3.drawYellowRegionColor(True)
        Else
            ctlTestGauge1.drawYellowRegionColor(False)
            ctlTestGauge2.drawYellowRegionColor(False)
            ctlTestGauge3.drawYellowRegionColor(False)
        End If

    End Sub

    ''' <summary>
    ''' The value is applied on leaving the field, without the 0 to 10000 bound that updateGauge
    ''' uses, when it lies within the Short range that CShort needs.
    ''' </summary>
    Private Sub txtMaximum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaximum.LostFocus
        If IsNumeric(txtMaximum.Text) AndAlso Math.Abs(CDbl(txtMaximum.Text)) < Short.MaxValue Then
            ctlTestGauge1.maximumValue = CShort(txtMaximum.Text)
            ctlTestGauge2.maximumValue = CShort(txtMaximum.Text)
            ctlTestGauge3.maximumValue = CShort(txtMaximum.Text)
        End If
        refreshGauges()

    End Sub
    ''' <summary>
    ''' Uses the same rule as the maximum handler: the absolute value must stay below
    ''' Short.MaxValue, so negative minimums are accepted here.
    ''' </summary>
    Private Sub txtMinimum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinimum.LostFocus
        If IsNumeric(txtMinimum.Text) AndAlso Math.Abs(CDbl(txtMinimum.Text)) < Short.MaxValue Then
            ctlTestGauge1.minimumValue = CShort(txtMinimum.Text)
            ctlTestGauge2.minimumValue = CShort(txtMinimum.Text)
            ctlTestGauge3.minimumValue = CShort(txtMinimum.Text)
        End If
        refreshGauges()

    End Sub

    ''' <summary>
    ''' Redraws all three controls from their current minimum, maximum and unit. Any exception is
    ''' swallowed, so a failure on one control also skips the controls drawn after it.
    ''' </summary>
    Private Sub refreshGauges()

        Try
            ctlTestGauge1.drawGauge(Convert.ToInt16(ctlTestGauge1.minimumValue), Convert.ToInt16(ctlTestGauge1.maximumValue), ctlTestGauge1.unitOfMeasure)
            ctlTestGauge2.drawGauge(Convert.ToInt16(ctlTestGauge2.minimumValue), Convert.ToInt16(ctlTestGauge2.maximumValue), ctlTestGauge2.unitOfMeasure)
            ctlTestGauge3.drawGauge(Convert.ToInt16(ctlTestGauge3.minimumValue), Convert.ToInt16(ctlTestGauge3.maximumValue), ctlTestGauge3.unitOfMeasure)

        Catch ex As Exception

        End Try


    End Sub

    Private Sub cmbShowUpperRed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbShowUpperRed.SelectedIndexChanged


        If cmbShowUpperRed.SelectedIndex = 1 Then
            ctlTestGauge1.drawUpperRedRegionColor(True)
            ctlTestGauge2.drawUpperRedRegionColor(True)
            ctlTestGauge3.drawUpperRedRegionColor(True)
        Else
            ctlTestGauge1.drawUpperRedRegionColor(False)
            ctlTestGauge2.drawUpperRedRegionColor(False)
            ctlTestGauge3.drawUpperRedRegionColor(False)
        End If


    End Sub

    Private Sub cmbShowLowerRed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbShowLowerRed.SelectedIndexChanged

        If cmbShowLowerRed.SelectedIndex = 1 Then
            ctlTestGauge1.drawLowerRedRegionColor(True)
            ctlTestGauge2.drawLowerRedRegionColor(True)
            ctlTestGauge3.drawLowerRedRegionColor(True)
        Else
            ctlTestGauge1.drawLowerRedRegionColor(False)
            ctlTestGauge2.drawLowerRedRegionColor(False)
            ctlTestGauge3.drawLowerRedRegionColor(False)
        End If


    End Sub

    ''' <summary>
    ''' Applies the value with no range check, unlike updateGauge, and calls no refreshGauges. The
    ''' other region LostFocus handlers below do the same.
    ''' </summary>
    Private Sub txtGreenMaximum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGreenMaximum.LostFocus
        If IsNumeric(txtGreenMaximum.Text) Then
            ctlTestGauge1.setGreenRegionMaximum(CDbl(txtGreenMaximum.Text))
            ctlTestGauge2.setGreenRegionMaximum(CDbl(txtGreenMaximum.Text))
            ctlTestGauge3.setGreenRegionMaximum(CDbl(txtGreenMaximum.Text))
        End If
    End Sub

    Private Sub txtGreenMinimum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGreenMinimum.LostFocus
        If IsNumeric(txtGreenMinimum.Text) Then
            ctlTestGauge1.setGreenRegionMinimum(CDbl(txtGreenMinimum.Text))
            ctlTestGauge2.setGreenRegionMinimum(CDbl(txtGreenMinimum.Text))
            ctlTestGauge3.setGreenRegionMinimum(CDbl(txtGreenMinimum.Text))
        End If

    End Sub

    Private Sub txtYellowMaximum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYellowMaximum.LostFocus
        If IsNumeric(txtYellowMaximum.Text) Then
            ctlTestGauge1.setYellowRegionMaximum(CDbl(txtYellowMaximum.Text))
            ctlTestGauge2.setYellowRegionMaximum(CDbl(txtYellowMaximum.Text))
            ctlTestGauge3.setYellowRegionMaximum(CDbl(txtYellowMaximum.Text))
        End If

    End Sub

    Private Sub txtYellowMinimum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYellowMinimum.LostFocus
        If IsNumeric(txtYellowMinimum.Text) Then
            ctlTestGauge1.setYellowRegionMinimum(CDbl(txtYellowMinimum.Text))
            ctlTestGauge2.setYellowRegionMinimum(CDbl(txtYellowMinimum.Text))
            ctlTestGauge3.setYellowRegionMinimum(CDbl(txtYellowMinimum.Text))
        End If

    End Sub

    Private Sub txtUpperRedMinimum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpperRedMinimum.LostFocus
        If IsNumeric(txtUpperRedMinimum.Text) Then
            ctlTestGauge1.setUpperRedRegionMinimum(CDbl(txtUpperRedMinimum.Text))
            ctlTestGauge2.setUpperRedRegionMinimum(CDbl(txtUpperRedMinimum.Text))
            ctlTestGauge3.setUpperRedRegionMinimum(CDbl(txtUpperRedMinimum.Text))
        End If

    End Sub


    Private Sub txtLowerRedMaximum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowerRedMaximum.LostFocus
        If IsNumeric(txtLowerRedMaximum.Text) Then
            ctlTestGauge1.setLowerRedRegionMaximum(CDbl(txtLowerRedMaximum.Text))
            ctlTestGauge2.setLowerRedRegionMaximum(CDbl(txtLowerRedMaximum.Text))
            ctlTestGauge3.setLowerRedRegionMaximum(CDbl(txtLowerRedMaximum.Text))
        End If

    End Sub

    ''' <summary>
    ''' Pushes the values to the previews, saves them to the file, then shows the localized
    ''' "strUpdate" message from LocRM.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        updateGauge()
        updateGaugeParameters()
        MsgBox(LocRM.GetString("strUpdate"), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Closes the form without saving; edits not yet saved with the update button are not written
    ''' to the file.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
