''' <summary>
''' Builds a gauge screen from the XML layout file J89Y01A.xml beside the executable and, in design
''' mode, lets the user move and resize each gauge or box and writes the new bounds back. Load calls
''' positionAlarms and then positionControls, which create each gauge with a caption "lbl"+name and
''' a black frame "pic"+name, all three later found again by those names. When a gauge gains focus
''' or a box is clicked in design mode, settleGauge or settleControl hides it and lays the
''' picHandler overlay over it, with picCorner at its lower right. Dragging picHandler moves the
''' overlay and dragging picCorner resizes it. On mouse-up, releaseGauge applies each type's shape
''' rules, puts the control back, realigns its caption and frame, and calls saveGaugePosition.
''' activeGauge, activeGaugeName, hasActiveGauge, the drag flags and the start points hold this
''' state between events.
''' </summary>
Public Class frmShowGauges
#Region "Class Global Declarations"
    Private objComponents As String
    ''' <summary>
    ''' True only while chkSwitch is checked; settleGauge and settleControl do nothing unless it is
    ''' set.
    ''' </summary>
    Private isDesign As Boolean

#Region "Class Level Variables"
    ''' <summary>
    ''' Set by a left press on picHandler; picHandler_MouseMove moves the overlay only while this is
    ''' True.
    ''' </summary>
    Dim m_Dragging As Boolean
    ''' <summary>
    ''' Set by a press on picCorner; dragCorner resizes only while this is True.
    ''' </summary>
    Dim c_Dragging As Boolean
    ''' <summary>
    ''' Mouse-down point, relative to the control that was pressed; startDraggingCorner overwrites
    ''' these same fields for corner drags.
    ''' </summary>
    Dim m_StartX As Integer
    Dim m_StartY As Integer
    Dim c_StartX As Integer
    Dim c_StartY As Integer
    ''' <summary>
    ''' Control currently covered by picHandler; releaseGauge, the menu handlers and dragCorner read
    ''' it without a Nothing check.
    ''' </summary>
    Dim activeGauge As Control
    ''' <summary>
    ''' An empty string means nothing is held; the form click and chkSwitch handlers use it to
    ''' decide whether to release.
    ''' </summary>
    Dim activeGaugeName As String
    Dim hasActiveGauge As Boolean
    Private WithEvents ctlLabel As Label
    Private WithEvents picBorder As PictureBox
    ''' <summary>
    ''' Set by detectCollision and cleared by picHandler_MouseDown and picHandler_MouseMove.
    ''' </summary>
    Private firstCollision As Boolean
    Private collisionCount As Integer
    ''' <summary>
    ''' Snap step in pixels for overlay moves, set to 5 in Load; a zero would make the integer
    ''' division in picHandler_MouseMove throw.
    ''' </summary>
    Dim gridWidth As Integer
    Dim gridHeight As Integer
    Dim gridDrawn As Boolean
#End Region
#End Region

#Region "Form Event Procedures (Load, Resize, Close, etc.)"
    Private Sub frmShowGauges_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clears the shared GaugeAcik flag that Load sets to True.
        GaugeAcik = False
        ' Disposed once the close has run its course, not from Closing.
        Me.Dispose()
    End Sub
    Private Sub frmShowGauges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        boxStatus.Visible = False
        Me.AutoScroll = False
        ' The wait cursor and DoEvents let the form repaint before the XML work blocks the UI
        ' thread.
        Me.Cursor = Cursors.WaitCursor
        gridWidth = 5
        gridHeight = 5
        Application.DoEvents()
        ' Lays ProgressBar1 over status bar panel 2 before positionControls steps it.
        AddControlToStatusBar(sbShowGauges, 2, ProgressBar1)
        isDesign = False
        hasActiveGauge = False
        firstCollision = False
        collisionCount = 0
        activeGaugeName = ""
        ' The curtain covers the form while controls are built; it goes back behind them once
        ' loading ends.
        picCurtain.BringToFront()
        boxStatus.Visible = False
        boxDigitalClock.Visible = False
        boxDigitalDate.Visible = False
        boxStatus.Visible = False

        ' positionAlarms must run first because it sets ProgressBar1.Maximum to the table's row
        ' count, which positionControls then steps through.
        positionAlarms()
        positionControls()

        ProgressBar1.Value = 0
        sbpText.Text = LocRM.GetString("strGaugesLoaded")
        sbpStatus.Text = ""
        ' Checking chkSwitch raises CheckedChanged, which sets isDesign and turns the update timer
        ' off.
        If showGaugesInDesignMode = True Then
            chkSwitch.Checked = True
        End If
        Me.Cursor = Cursors.Arrow
        isGaugeFromOpen = True
        GaugeAcik = True
        tmrUpdateGaugeValues.Enabled = True
        picCurtain.SendToBack()
        ' AutoScroll was turned off during placement, so the controls are laid out at scroll
        ' position zero, the same origin saveGaugePosition stores against.
        Me.AutoScroll = True
    End Sub

    Private Sub frmShowGauges_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Runs on every paint to keep the curtain sized to the form, less margins for the border
        ' and title area.
        picCurtain.SetBounds(0, 0, Me.Width - 20, Me.Height - 46)


    End Sub

    Private Sub frmShowGauges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        ' releaseGauge saves the held control but leaves activeGauge and hasActiveGauge set, so
        ' the next settle call releases it again first.
        If activeGaugeName <> "" Then
            releaseGauge()
        End If
    End Sub
    Private Sub frmShowGauges_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        isGaugeFromOpen = False

        ' Forces a collection as the form closes.
        GC.Collect()
    End Sub
#End Region

#Region "Custom Function and Sub Definitions"
#Region "Alarms"
    Private Sub positionAlarms()
        Dim xmlDataset As New DataSet()
        Dim yRow As DataRow
        Dim xRow() As DataRow
        Dim yTable As DataTable
        Dim yFilter As String
        Dim ex As Exception
        Try
            ' Without the file nothing is changed and ProgressBar1.Maximum keeps its default.
            If System.IO.File.Exists(Application.StartupPath + "/J89Y01A.xml") = True Then
                xmlDataset.ReadXml(Application.StartupPath + "/J89Y01A.xml")
                yTable = xmlDataset.Tables(0)
                yFilter = "name='boxAlarms'"
                ' Only rows whose name column is boxAlarms are used; when several match, the last
                ' one decides the box's text and bounds.
                xRow = yTable.Select(yFilter)
                If xRow.Length >= 1 Then
                    ' positionControls steps the bar once for each row of the table.
                    ProgressBar1.Maximum = yTable.Rows.Count
                    sbpText.Text = yTable.Rows.Count & LocRM.GetString("strGaugesLoading")
                    For Each yRow In xRow
                        ' The caption comes from the column "text" followed by reg_language, so
                        ' every language in use needs its own column.
                        boxAlarms.Text = yRow("text" & reg_language)
                        boxAlarms.Left = yRow("left")
                        boxAlarms.Top = yRow("top")
                        boxAlarms.Width = yRow("width")
                        boxAlarms.Height = yRow("height")
                    Next
                End If
            End If
            xmlDataset.Dispose()
        Catch ex
            ' Any failure, such as a missing column or a value that won't convert, ends up here
            ' and skips the Dispose above.
            MsgBox("XML Error")
        End Try
    End Sub
#End Region

#Region "Gauge Functions"
    Private Sub saveGaugePosition()
        Dim xmlDataset As DataSet
        Dim yRow As DataRow
        Dim xRow() As DataRow
        Dim yTable As DataTable
        Dim yFilter As String
        Dim ex As Exception
        Try
            xmlDataset = New DataSet()

            If System.IO.File.Exists(Application.StartupPath + "/J89Y01A.xml") = True Then
                xmlDataset.ReadXml(Application.StartupPath + "/J89Y01A.xml")
                yTable = xmlDataset.Tables(0)
                ' The active control's Name must match the "name" column. Without a matching row,
                ' or without the file, nothing is written. An error is reported, as in positionAlarms.
                yFilter = "name='" & activeGauge.Name & "'"
                xRow = yTable.Select(yFilter)
                If xRow.Length >= 1 Then
                    For Each yRow In xRow
                        ' AutoScrollPosition is zero or negative, so subtracting it stores
                        ' unscrolled coordinates; with the form scrolled 100 px down, a Top of 50
                        ' is saved as 150.
                        yRow("left") = activeGauge.Left - Me.AutoScrollPosition.X
                        yRow("top") = activeGauge.Top - Me.AutoScrollPosition.Y
                        yRow("width") = activeGauge.Width
                        yRow("height") = activeGauge.Height
                    Next
                    xmlDataset.AcceptChanges()
                    xmlDataset.WriteXml(Application.StartupPath + "/J89Y01A.xml")
                End If
                ' The dataset is cleared only when the file exists; with no file nothing was
                ' loaded into it.
                xmlDataset.Clear()
                xmlDataset = Nothing

            End If
        Catch ex
            MsgBox("XML Error")
        End Try
    End Sub
    ''' <summary>
    ''' xCoord and yCoord are picCorner's new form coordinates; adding 7 turns them into the
    ''' overlay's right and bottom edges. With picHandler.Left at 100 and the corner at x 300, the
    ''' width becomes 307 - 100 = 207.
    ''' </summary>
    Private Sub positionPicture(ByVal ctl As Control, ByVal xCoord As Integer, ByVal yCoord As Integer)
        Dim iHeightRequested As Integer
        Dim iWidthRequested As Integer
        xCoord = xCoord + 7
        yCoord = yCoord + 7

        iHeightRequested = yCoord - picHandler.Top
        iWidthRequested = xCoord - picHandler.Left
        picHandler.SetBounds(picHandler.Left, picHandler.Top, iWidthRequested, iHeightRequested)
    End Sub
    ' releaseGauge procedure--called by gauge MouseUp event-----------
    Private Sub releaseGauge()
        ' Both overlays are hidden before the shape rules run, so the resize below is never seen.
        picHandler.Visible = False
        picCorner.Visible = False
        If m_Dragging Then
            m_Dragging = False
        End If
        ' Exactly one of the two tests below fires, fixing the frame to a 3:1 shape from its inner
        ' size. For example, a 314x150 frame has an inner size of 300x136, so the gauge's width
        ' becomes 408. A minimum of 201x67 is then enforced.
        If activeGauge.GetType.ToString = "AxminoDor.AxctlGauge" Or activeGauge.GetType.ToString = "AxmelvoLio.AxctlGauge" Then
            If picHandler.Width - 14 > 3 * (picHandler.Height - 14) Then
                picHandler.Height = (picHandler.Width - 14) / 3 + 14
            End If
            If picHandler.Width - 14 <= 3 * (picHandler.Height - 14) Then
                picHandler.Width = (picHandler.Height - 14) * 3 + 14
            End If

            If picHandler.Width < 201 Then
                picHandler.Width = 201
            End If
            If picHandler.Height < 67 Then
                picHandler.Height = 67
            End If
            activeGauge.SetBounds(picHandler.Left + 7, picHandler.Top + 7, picHandler.Width - 14, picHandler.Height - 14)

        ElseIf activeGauge.GetType.ToString = "AxmireRio.AxctlGauge" Then
            If picHandler.Width - 14 > 5 * (picHandler.Height - 14) Then
                picHandler.Height = (picHandler.Width - 14) / 5 + 14
            End If
            If picHandler.Width - 14 <= 5 * (picHandler.Height - 14) Then
                picHandler.Width = (picHandler.Height - 14) * 5 + 14
            End If

            If picHandler.Width < 130 Then
                picHandler.Width = 130
            End If
            If picHandler.Height < 26 Then
                picHandler.Height = 26
            End If
            activeGauge.SetBounds(picHandler.Left + 7, picHandler.Top + 7, picHandler.Width - 14, picHandler.Height - 14)

        ElseIf activeGauge.GetType.ToString = "System.Windows.Forms.GroupBox" Then
            ' GroupBoxes are covered edge to edge with no 7 px margin, as settleControl set them
            ' up, so the frame's bounds are copied directly.
            activeGauge.SetBounds(picHandler.Left, picHandler.Top, picHandler.Width, picHandler.Height)

        ElseIf activeGauge.GetType.ToString = "dalteroDigitalClock.ctlDigitalClock" Then
        ElseIf activeGauge.GetType.ToString = "dalteroDigitalDate.ctlDigitalDate" Then
        Else
            ' Any other gauge is made square from the frame's larger side: a 200x150 frame becomes
            ' 200x200 and the gauge 186x186.
            If picHandler.Width > picHandler.Height Then
                picHandler.Height = picHandler.Width
            End If
            If picHandler.Width <= picHandler.Height Then
                picHandler.Width = picHandler.Height
            End If

            activeGauge.SetBounds(picHandler.Left + 7, picHandler.Top + 7, picHandler.Width - 14, picHandler.Height - 14)
        End If
        activeGauge.Visible = True
        ' Captions and frames are realigned for every type except GroupBox, the status control,
        ' the clock and the date, matching what positionControls created.
        If activeGauge.GetType.ToString <> "System.Windows.Forms.GroupBox" And activeGauge.GetType.ToString <> "daltero705Gauge8.ctl705Status" And activeGauge.GetType.ToString <> "dalteroDigitalClock.ctlDigitalClock" And activeGauge.GetType.ToString <> "dalteroDigitalDate.ctlDigitalDate" Then
            Dim myLabel As Control = GetControl(Me, "lbl" & activeGauge.Name)
            ' Centres the caption under the gauge: a gauge at left 100 and width 186 with a 40 px
            ' caption puts the caption at 173.
            myLabel.Left = activeGauge.Left + (activeGauge.Width - myLabel.Width) / 2
            myLabel.Top = activeGauge.Top + activeGauge.Height + 10
            myLabel.Visible = True
            Dim myPicture As Control = GetControl(Me, "pic" & activeGauge.Name)
            myPicture.Left = activeGauge.Left - 7
            myPicture.Top = activeGauge.Top - 7
            myPicture.Width = activeGauge.Width + 14
            myPicture.Height = activeGauge.Height + 14
            ' Frames stay hidden for these two types, as positionControls does for types 2 and 7.
            If activeGauge.GetType.ToString <> "AxrenveBex.AxctlGauge" And activeGauge.GetType.ToString <> "AxdtkmGauge7.AxctlGauge" Then
                myPicture.Visible = True
            End If
        End If
        ' Moving focus off the gauge means that entering it again raises Enter, and so
        ' settleGauge, once more.
        picFocus.Focus()

        ' Saving comes after the shape rules, so the file gets the adjusted bounds rather than the
        ' raw drag result.
        saveGaugePosition()

    End Sub
    ' settleGauge procedure--called by gauge GotFocus event-----------
    Private Sub settleGauge(ByVal sender As Object)
        Dim myPicture As Control
        Dim myLabel As Control
        ' Outside design mode, focus on a gauge has no effect.
        If isDesign = True Then
            If hasActiveGauge = True Then
                ' Releasing the previous control first saves its bounds before the overlay is
                ' reused.
                releaseGauge()
            End If
            activeGauge = sender
            hasActiveGauge = True
            activeGauge.Visible = False
            myLabel = GetControl(Me, "lbl" & activeGauge.Name)
            myLabel.Visible = False
            ' The held gauge's caption text is shown in the status bar while it is being edited.
            sbpStatus.Text = myLabel.Text
            myPicture = GetControl(Me, "pic" & activeGauge.Name)
            myPicture.Visible = False

            activeGaugeName = activeGauge.Name
            ' The overlay is 7 px larger on every side, the same margin the frame uses, so
            ' releaseGauge can remove 7 and 14 again.
            picHandler.Left = activeGauge.Left - 7
            picHandler.Top = activeGauge.Top - 7
            picHandler.Width = activeGauge.Width + 14
            picHandler.Height = activeGauge.Height + 14

            picFocus.Left = picHandler.Left
            picFocus.Top = picHandler.Top
            ' picFocus stays under the overlay as a focus target for releaseGauge.
            picFocus.SendToBack()
            picHandler.Visible = True
            positionCorners()
            Me.Focus()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Marks the active row invisible instead of removing it, so positionControls skips it on the
    ''' next load. It has no Try block, so XML errors reach MenuItem1_Click.
    ''' </summary>
    Private Sub deleteGauge()
        Dim xmlDataset As New DataSet()
        If System.IO.File.Exists(Application.StartupPath + "/J89Y01A.xml") = True Then
            xmlDataset.ReadXml(Application.StartupPath + "/J89Y01A.xml")
            Dim yRow As DataRow
            Dim xRow() As DataRow
            Dim yTable As DataTable
            Dim yFilter As String
            yTable = xmlDataset.Tables(0)
            yFilter = "name='" & activeGaugeName & "'"
            xRow = yTable.Select(yFilter)
            If xRow.Length >= 1 Then
                For Each yRow In xRow
                    yRow("visible") = False
                Next
                xmlDataset.AcceptChanges()

                xmlDataset.WriteXml(Application.StartupPath + "/J89Y01A.xml")
            End If
            xmlDataset.Clear()
            xmlDataset.Dispose()
            xmlDataset = Nothing
        End If
    End Sub
    'All kinds of pictureHandler mouse events ----- methods
    Private Sub picHandler_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandler.MouseDown
        If e.Button = MouseButtons.Left Then
            collisionCount = 0
            m_Dragging = True
            ' The press point is relative to picHandler; because the overlay moves with the mouse,
            ' every MouseMove adds the distance from this grab point.
            m_StartX = e.X
            m_StartY = e.Y
            positionCorners()
        ElseIf e.Button = MouseButtons.Right Then
            ' GroupBoxes get no context menu, so they can't be deleted or reordered from it.
            If activeGauge.GetType.ToString = "System.Windows.Forms.GroupBox" Then
            Else
                picHandler.ContextMenu.Show(picHandler, New System.Drawing.Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub picHandler_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandler.MouseUp
        Static mouseUpCount As Integer
        If e.Button = MouseButtons.Left Then

            mouseUpCount = mouseUpCount + 1
            m_Dragging = False
            releaseGauge()

            hasActiveGauge = False
            ' Clearing the hold is what separates picHandler_MouseUp from the form click, which
            ' releases without clearing.
            activeGauge = Nothing
            activeGaugeName = ""
        End If
    End Sub

    Private Sub picHandler_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles picHandler.MouseMove
        picHandler.Cursor = Cursors.SizeAll
        If m_Dragging = False Then Exit Sub
        Dim YNew As Single
        Dim XNew As Single
        ' New left edge is the overlay's current left edge plus the mouse movement since the grab.
        XNew = picHandler.Left + (e.X - m_StartX)
        'X boundary check
        If XNew < 0 Then
            XNew = 0
        ElseIf XNew > Me.Width - picHandler.Width Then
            XNew = Me.Width - picHandler.Width
        End If
        YNew = picHandler.Top + (e.Y - m_StartY)
        'Y boundary check
        If YNew < 0 Then
            YNew = 0
        ElseIf YNew > Me.Height - picHandler.Height Then
            YNew = Me.Height - picHandler.Height
        End If

        ' Snaps down to the grid; with gridWidth 5, an XNew of 123 becomes 120.
        If XNew Mod gridWidth <> 0 Then XNew = (XNew \ gridWidth) * gridWidth
        If YNew Mod gridHeight <> 0 Then YNew = (YNew \ gridHeight) * gridHeight

        ' Left changes only when XNew is above 0 and Top only when YNew is above 35, so near those
        ' edges the overlay keeps its last value on that axis rather than moving to 0; if both
        ' fail, nothing moves.
        If XNew > 0 And YNew > 35 Then
            firstCollision = False
            picHandler.Cursor = Cursors.SizeAll
            picHandler.Left = XNew
            picHandler.Top = YNew
            positionCorners()
        ElseIf XNew > 0 And YNew <= 35 Then
            firstCollision = False
            picHandler.Cursor = Cursors.SizeAll
            picHandler.Left = XNew
            positionCorners()
        ElseIf XNew <= 0 And YNew > 35 Then
            firstCollision = False
            picHandler.Cursor = Cursors.SizeAll
            picHandler.Top = YNew
            positionCorners()
        End If

    End Sub

#End Region

#Region "Corner Functions"
    Private Sub positionCorners()
        ' The corner is never made visible for the clock and date boxes, so those can't be resized
        ' here; the handle is still positioned, and picFocus still follows it.
        If activeGaugeName <> "boxDigitalClock" And activeGaugeName <> "boxDigitalDate" Then
            picCorner.Visible = True
        End If
        ' Sets the corner's top-left 5 px in from the overlay's lower-right edge.
        picCorner.Left = picHandler.Left + picHandler.Width - 5
        picCorner.Top = picHandler.Top + picHandler.Height - 5

        picFocus.Left = picCorner.Left
        picFocus.Top = picCorner.Top
    End Sub

    ' startDragging procedure--called by cornerPictureBox MouseDown event
    Private Sub startDraggingCorner(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Uses the same start fields as an overlay move, with coordinates relative to picCorner.
        c_Dragging = True
        m_StartX = e.X
        m_StartY = e.Y
    End Sub
    ' stopDragging procedure--called by cornerPictureBox MouseUp event
    Private Sub stopDraggingCorner()
        c_Dragging = False
    End Sub
    ' dragGauge procedure--called by cornerPictureBox MouseMove  event
    Private Sub dragCorner(ByVal ctl As Control, ByVal e As System.Windows.Forms.MouseEventArgs)
        If c_Dragging = False Then Exit Sub
        Dim YNew As Single
        Dim XNew As Single
        Dim XMouse As Integer
        Dim YMouse As Integer
        ' ctl is picCorner, so XNew and YNew are the corner's proposed position and XMouse and
        ' YMouse its offset from the overlay's top-left, that is, the overlay's size minus 7.
        XNew = ctl.Left + (e.X - m_StartX)
        YNew = ctl.Top + (e.Y - m_StartY)
        XMouse = XNew - picHandler.Left
        YMouse = YNew - picHandler.Top

        ' Each axis follows the mouse only while its offset is at least the type's minimum. With
        ' picHandler.Left at 100 and the corner dragged to x 310, XMouse is 210, below 216, so
        ' only the height can change.
        If activeGauge.GetType.ToString = "AxminoDor.AxctlGauge" Or activeGauge.GetType.ToString = "AxmelvoLio.AxctlGauge" Then
            If YMouse >= 77 And XMouse >= 216 Then
                ctl.Left = XNew
                ctl.Top = YNew
                positionPicture(ctl, XNew, YNew)
            ElseIf YMouse >= 77 And XMouse < 216 Then
                ctl.Top = YNew
                positionPicture(ctl, ctl.Left, YNew)
            ElseIf YMouse < 77 And XMouse >= 216 Then
                ctl.Left = XNew
                positionPicture(ctl, XNew, ctl.Top)
            End If
        ElseIf activeGauge.GetType.ToString = "AxmireRio.AxctlGauge" Then
            If YMouse >= 26 And XMouse >= 130 Then
                ctl.Left = XNew
                ctl.Top = YNew
                positionPicture(ctl, XNew, YNew)
            ElseIf YMouse >= 26 And XMouse < 130 Then
                ctl.Top = YNew
                positionPicture(ctl, ctl.Left, YNew)
            ElseIf YMouse < 26 And XMouse >= 130 Then
                ctl.Left = XNew
                positionPicture(ctl, XNew, ctl.Top)
            End If
        ElseIf activeGaugeName = "boxDigitalClock" Or activeGaugeName = "boxDigitalDate" Then
            If YMouse >= 80 And XMouse >= 320 Then
                ctl.Left = XNew
                ctl.Top = YNew
                positionPicture(ctl, XNew, YNew)
            ElseIf YMouse >= 80 And XMouse < 320 Then
                ctl.Top = YNew
                positionPicture(ctl, ctl.Left, YNew)
            ElseIf YMouse < 80 And XMouse >= 320 Then
                ctl.Left = XNew
                positionPicture(ctl, XNew, ctl.Top)
            End If
        Else
            If YMouse >= 120 And XMouse >= 120 Then
                ctl.Left = XNew
                ctl.Top = YNew
                positionPicture(ctl, XNew, YNew)
            ElseIf YMouse >= 120 And XMouse < 120 Then
                ctl.Top = YNew
                positionPicture(ctl, ctl.Left, YNew)
            ElseIf YMouse < 120 And XMouse >= 120 Then
                ctl.Left = XNew
                positionPicture(ctl, XNew, ctl.Top)

            End If
        End If
    End Sub


#End Region

#Region "Corner Events"
    Private Sub picCorner_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCorner.MouseDown
        startDraggingCorner(e)
    End Sub

    Private Sub picCorner_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCorner.MouseMove
        dragCorner(picCorner, e)
    End Sub

    Private Sub picCorner_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCorner.MouseUp
        stopDraggingCorner()
        ' Clears the move flag too, so a stray MouseMove on the overlay after the resize does
        ' nothing.
        m_Dragging = False

        ' Releasing persists the resized bounds and ends the hold, as picHandler_MouseUp does.
        releaseGauge()
        hasActiveGauge = False
        activeGauge = Nothing
        activeGaugeName = ""
    End Sub
#End Region

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        picHandler.Visible = False
        picCorner.Visible = False
        hasActiveGauge = False
        ' The caption and frame are not disposed; they stay hidden, as settleGauge left them.
        activeGauge.Dispose()
        ' deleteGauge reads activeGaugeName, so the name is cleared only after the row has been
        ' marked.
        deleteGauge()
        activeGauge = Nothing
        activeGaugeName = ""
    End Sub

#Region "Detect Collision"
    Private Function detectCollision(ByVal ctlObj As Control) As Boolean
        For Each ctlTest As Control In Me.Controls
            ' Only other visible PictureBoxes are compared, which include the gauge frames, never
            ' picCorner or ctlObj itself.
            If ctlTest.Visible = True And ctlTest.Name <> "picCorner" And ctlTest.Name <> ctlObj.Name And ctlTest.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                ' The boxes count as apart when a 10 px gap separates them on either axis. A box
                ' at left 0 and width 50 clears ctlObj at left 70 (60 < 70) but not at left 55.
                If (ctlTest.Left + ctlTest.Width + 10) < ctlObj.Left _
                  Or ctlTest.Left >= ctlObj.Left + ctlObj.Width + 10 _
                  Or (ctlTest.Top + ctlTest.Height + 10) < ctlObj.Top _
                  Or ctlTest.Top > ctlObj.Top + ctlObj.Height + 10 Then
                    detectCollision = False
                Else
                    ' Stops at the first overlap; collisionCount keeps growing across calls until
                    ' a mouse press or move resets it.
                    collisionCount = collisionCount + 1
                    detectCollision = True
                    Exit For
                End If
            End If
        Next
        ' firstCollision is set only when the running count is exactly 1.
        If collisionCount = 1 Then
            firstCollision = True
        End If
        If detectCollision = False Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    Private Sub chkSwitch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSwitch.CheckedChanged
        If chkSwitch.Checked = True Then
            isDesign = True
            sbDesignMode.Text = "Tasarým Modu"
            ' The update timer is stopped while editing, so gauge values aren't refreshed during a
            ' move.
            tmrUpdateGaugeValues.Enabled = False
        Else
            isDesign = False
            sbDesignMode.Text = ""
            ' Leaving design mode releases and saves any held control and clears the hold before
            ' the timer restarts.
            If activeGaugeName <> "" Then
                m_Dragging = False
                releaseGauge()
                hasActiveGauge = False
                activeGauge = Nothing
                activeGaugeName = ""
            End If
            tmrUpdateGaugeValues.Enabled = True
        End If
        chkSwitch.Focus()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub ctlTestGauge_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        settleGauge(sender)
    End Sub
    ''' <summary>
    ''' Places childCtl over panel panelIndex of sbar, adding one pixel per preceding panel. With
    ''' panels of 100 and 150 px and panelIndex 2, the control starts at x 252 and is two pixels
    ''' narrower than panel 2.
    ''' </summary>
    Private Sub AddControlToStatusBar(ByVal sbar As System.Windows.Forms.StatusBar, _
                                      ByVal panelIndex As Integer, ByVal childCtl As System.Windows.Forms.Control)

        ' Add the control to the StatusBar.
        sbar.Controls.Add(childCtl)

        ' Establish the location of the control to be contained
        ' based on the location of a Panel of a StatusBar.   
        Dim location As Integer = 0
        Dim iOffSet As Integer
        Dim iPanel As Integer
        If panelIndex > 0 Then
            For iPanel = 0 To panelIndex - 1
                location += sbar.Panels(iPanel).Width
                iOffSet = iOffSet + 1
            Next iPanel
        End If
        childCtl.Location = New System.Drawing.Point(location + _
            iOffSet, 2)

        ' Establish the size of the control to be contained.
        childCtl.Size = New System.Drawing.Size( _
            sbar.Panels(panelIndex).Width - iOffSet, sbar.Height - 2)
    End Sub
    ''' <summary>
    ''' Runs on each tick of the System.Timers timer; updateGaugeValues is called only while a
    ''' device is connected, and the curtain is hidden otherwise.
    ''' </summary>
    Private Sub tmrUpdateGaugeValues_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrUpdateGaugeValues.Elapsed
        If isDeviceConnected = True Then
            updateGaugeValues(Me)
        Else
            picCurtain.Visible = False
        End If
    End Sub
    Private Sub txtAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlarms.Click
        ' Clicking the alarm text selects the alarm box itself.
        settleControl(boxAlarms)
    End Sub
#Region "Settle Other Stuffs"

    Private Sub settleControl(ByVal sender As Object)
        If isDesign = True Then
            If hasActiveGauge = True Then
                releaseGauge()
            End If
            activeGauge = sender
            hasActiveGauge = True
            ' The status control stays visible while it is held.
            If activeGauge.Name = "CtlStatus2" Then
            Else
                activeGauge.Visible = False
            End If

            ' Late-bound read of Name on the Object parameter; activeGauge.Name holds the same
            ' value.
            activeGaugeName = sender.Name

            ' Only GroupBoxes are covered exactly; every other control gets the 7 px margin that
            ' releaseGauge removes again.
            If activeGauge.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                picHandler.Left = activeGauge.Left
                picHandler.Top = activeGauge.Top
                picHandler.Width = activeGauge.Width
                picHandler.Height = activeGauge.Height
            Else
                picHandler.Left = activeGauge.Left - 7
                picHandler.Top = activeGauge.Top - 7
                picHandler.Width = activeGauge.Width + 14
                picHandler.Height = activeGauge.Height + 14
            End If

            picFocus.Left = picHandler.Left
            picFocus.Top = picHandler.Top
            picFocus.SendToBack()
            picHandler.Visible = True
            positionCorners()
            Me.Focus()
        Else
        End If
    End Sub

    Private Sub boxAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxAlarms.Click
        settleControl(sender)
    End Sub

    Private Sub boxDigitalClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxDigitalClock.Click
        settleControl(sender)
    End Sub


    Private Sub boxDigitalDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxDigitalDate.Click
        settleControl(sender)
    End Sub

    Private Sub boxStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxStatus.Click
        settleControl(sender)

        ' Removing before adding keeps exactly one DoubleClick handler attached, however many
        ' times the box is clicked.
        RemoveHandler boxStatus.DoubleClick, AddressOf boxStatus_DoubleClick
        AddHandler boxStatus.DoubleClick, AddressOf boxStatus_DoubleClick
    End Sub
    Private Sub boxStatus_DoubleClick(ByVal source As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim myPicture As Control
        myPicture = GetControl(Me, "pic" & activeGauge.Name)
        ' The frame comes forward first, so the gauge ends above its own frame.
        myPicture.BringToFront()
        activeGauge.BringToFront()
        releaseGauge()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim myPicture As Control
        myPicture = GetControl(Me, "pic" & activeGauge.Name)

        ' The gauge goes back first and the frame after it, so the frame ends behind the gauge.
        activeGauge.SendToBack()
        myPicture.SendToBack()
        releaseGauge()
    End Sub
    Public Sub Deneme(ByVal flashCommand As Object, ByVal flashArgs As Object) Handles CtlStatus2.Deneme
        ' A nonzero sifreTamamStatus means the password was accepted earlier, so the dialog is
        ' skipped.
        If sifreTamamStatus <> 0 Then
            updateStatus(flashCommand)
        Else
            Dim statusPasswordForm As New frmControlStatus
            Dim passwordResult As DialogResult
            ' The result is read before the dialog is disposed; only OK sets the flag to 255 and
            ' passes the command on.
            passwordResult = statusPasswordForm.ShowDialog()
            statusPasswordForm.Dispose()
            If passwordResult = DialogResult.OK Then
                sifreTamamStatus = 255
                updateStatus(flashCommand)
            End If
        End If
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Builds one gauge for each visible row of J89Y01A.xml table 0, typed by the row's type, with
    ''' its caption "lbl" plus name centred 10 px below and its black frame "pic" plus name 7 px
    ''' around it (hidden for types 2 and 7, as releaseGauge does). Rows of type 0 place and show
    ''' the boxes of the same name. Zones are set on types 1 to 3 only; a flag of 1 draws the zone.
    ''' </summary>
    Private Sub positionControls()
        Dim xmlDataset As New DataSet()
        Dim yRow As DataRow
        Dim ctlGauge As Object
        Dim myLabel As Label
        Dim myPicture As PictureBox
        Try
            If System.IO.File.Exists(Application.StartupPath + "/J89Y01A.xml") = True Then
                xmlDataset.ReadXml(Application.StartupPath + "/J89Y01A.xml")
                For Each yRow In xmlDataset.Tables(0).Rows
                    ' The bar is stepped before the visibility test, so hidden rows advance it
                    ' too, matching Maximum set to the full row count.
                    ProgressBar1.PerformStep()
                    If CBool(yRow("visible")) = False Then Continue For
                    Select Case CInt(yRow("type"))
                        Case 1 : ctlGauge = New AxpelnoNo.AxctlGauge()
                        Case 2 : ctlGauge = New AxrenveBex.AxctlGauge()
                        Case 3 : ctlGauge = New AxminoDor.AxctlGauge()
                        Case 5 : ctlGauge = New AxmireRio.AxctlGauge()
                        Case 6 : ctlGauge = New AxmelvoLio.AxctlGauge()
                        Case 7 : ctlGauge = New AxdtkmGauge7.AxctlGauge()
                        ' Any type not listed, not just 0, is taken as the name of a control on
                        ' the form and is only placed, captioned and shown.
                        Case Else
                            ctlGauge = GetControl(Me, yRow("name"))
                            ctlGauge.Text = yRow("text" & reg_language)
                            ctlGauge.SetBounds(yRow("left"), yRow("top"), yRow("width"), yRow("height"))
                            ctlGauge.Visible = True
                            Continue For
                    End Select
                    ' ctlGauge is typed Object, so this call and the gauge calls below are
                    ' late-bound and fail at run time if a member is missing.
                    ctlGauge.Name = yRow("name")
                    ctlGauge.SetBounds(yRow("left"), yRow("top"), yRow("width"), yRow("height"))
                    ctlGauge.drawGauge(yRow("minimum"), yRow("maximum"), yRow("unit"))
                    ' The zone flags are compared with 1, so any other value turns drawing of that
                    ' zone off.
                    If CInt(yRow("type")) <= 3 Then
                        ctlGauge.setGreenRegionMinimum(CDbl(yRow("greenminimum")))
                        ctlGauge.setGreenRegionMaximum(CDbl(yRow("greenmaximum")))
                        ctlGauge.setYellowRegionMinimum(CDbl(yRow("yellowminimum")))
                        ctlGauge.setYellowRegionMaximum(CDbl(yRow("yellowmaximum")))
                        ctlGauge.setUpperRedRegionMinimum(CDbl(yRow("upperredminimum")))
                        ctlGauge.setLowerRedRegionMaximum(CDbl(yRow("lowerredmaximum")))
                        ctlGauge.drawGreenRegionColor(yRow("drawgreen") = 1)
                        ctlGauge.drawYellowRegionColor(yRow("drawyellow") = 1)
                        ctlGauge.drawUpperRedRegionColor(yRow("drawupperred") = 1)
                        ctlGauge.drawLowerRedRegionColor(yRow("drawlowerred") = 1)
                    End If
                    ' Entering a gauge raises ctlTestGauge_Enter, which passes it to settleGauge.
                    AddHandler CType(ctlGauge, Control).Enter, AddressOf ctlTestGauge_Enter
                    Me.Controls.Add(ctlGauge)

                    myLabel = New Label()
                    myLabel.Name = "lbl" & ctlGauge.Name
                    myLabel.AutoSize = True
                    myLabel.Text = yRow("text" & reg_language)
                    Me.Controls.Add(myLabel)
                    ' Centring uses the label's auto-sized Width, read after the label is added.
                    myLabel.Left = ctlGauge.Left + (ctlGauge.Width - myLabel.Width) / 2
                    myLabel.Top = ctlGauge.Top + ctlGauge.Height + 10

                    myPicture = New PictureBox()
                    myPicture.Name = "pic" & ctlGauge.Name
                    myPicture.BackColor = Color.Black
                    myPicture.SetBounds(ctlGauge.Left - 7, ctlGauge.Top - 7, ctlGauge.Width + 14, ctlGauge.Height + 14)
                    myPicture.Visible = CInt(yRow("type")) <> 2 And CInt(yRow("type")) <> 7
                    ' Added after its gauge, the frame sits lower in the z-order and shows only as
                    ' the 7 px border around it.
                    Me.Controls.Add(myPicture)
                Next
            End If
            xmlDataset.Dispose()
        Catch ex As Exception
            ' Any failure, such as a missing column, shows this message and leaves the remaining
            ' rows unbuilt.
            MsgBox("XML Error")
        End Try
    End Sub

End Class
