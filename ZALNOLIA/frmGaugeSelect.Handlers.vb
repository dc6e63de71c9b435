' Lets the user choose which gauges are shown by ticking check boxes held in group boxes, and
' keeps those choices in an XML file that has one row per gauge. On load and on Default, the boxes
' are set from each row's visible flag. OK writes the box states back to the same file. Select
' All, Clear and the group-box double-clicks only change the boxes on screen, so nothing is saved
' until OK.
Partial Public Class frmGaugeSelect
    Inherits System.Windows.Forms.Form

    Private Sub frmGaugeSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setToDefault()
    End Sub

    ''' <summary>
    ''' Turns all six command buttons on, and disableButtons below turns the same six off.
    ''' </summary>
    Private Sub enableButtons()
        cmdCancel.Enabled = True
        cmdClear.Enabled = True
        cmdDefault.Enabled = True
        cmdOK.Enabled = True
        cmdSelectAll.Enabled = True
        cmdSettings.Enabled = True
    End Sub

    Private Sub disableButtons()
        cmdCancel.Enabled = False
        cmdClear.Enabled = False
        cmdDefault.Enabled = False
        cmdOK.Enabled = False
        cmdSelectAll.Enabled = False
        cmdSettings.Enabled = False
    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        makeSelection(True)
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        makeSelection(False)
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        setToDefault()
    End Sub

    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        ' Opens the settings dialog modally. It is disposed afterwards because a form shown with
        ' ShowDialog is not disposed when it closes.
        Dim settingsForm As New frmGaugeSettings
        settingsForm.ShowDialog()
        settingsForm.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub makeSelection(ByVal stateChecked As Boolean)
        For Each ctl In Me.Controls
            ' Matching on the exact type name means only direct children whose type is GroupBox
            ' are scanned, so group boxes nested deeper are not reached.
            If ctl.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                For Each ctl2 In ctl.Controls
                    ' Checked is set through late binding on every child of the group.
                    ctl2.Checked = stateChecked
                Next
            End If

        Next
    End Sub

    Private Sub GroupBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.DoubleClick
        ' Each box is inverted on its own, so a group with two of three boxes ticked ends with
        ' only the third ticked.
        For Each chk As CheckBox In GroupBox1.Controls
            chk.Checked = Not chk.Checked
        Next
    End Sub

    Private Sub GroupBox3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox3.DoubleClick
        For Each chk As CheckBox In GroupBox3.Controls
            chk.Checked = Not chk.Checked
        Next
    End Sub

    Private Sub GroupBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.DoubleClick
        For Each chk As CheckBox In GroupBox2.Controls
            chk.Checked = Not chk.Checked
        Next
    End Sub

    ''' <summary>
    ''' Ticks each box from the visible flag of its gauge row.
    ''' </summary>
    Private Sub setToDefault()
        Dim active_data As New DataSet
        ' If the file is missing, the boxes keep whatever state they already have.
        If System.IO.File.Exists("J89Y01A.xml") Then
            active_data.ReadXml("J89Y01A.xml")
            ' Rows with no box of their own (boxAlarms) find nothing and are skipped.
            For Each row As DataRow In active_data.Tables(0).Rows
                ' Find searches nested containers, and a row named Speed matches only a control
                ' named chkSpeed.
                For Each ctl2 In Me.Controls.Find("chk" & row("name"), True)
                    ' CBool turns the stored flag, such as the text True or False, into the box
                    ' state.
                    ctl2.Checked = CBool(row("visible"))
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes each box's state into the visible column of its gauge row; the gauge screen builds
    ''' only the visible rows.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim active_data As New DataSet
        If System.IO.File.Exists("J89Y01A.xml") Then
            active_data.ReadXml("J89Y01A.xml")
            For Each row As DataRow In active_data.Tables(0).Rows
                For Each ctl2 In Me.Controls.Find("chk" & row("name"), True)
                    row("visible") = ctl2.Checked
                Next
            Next
            ' Marks the edited rows as committed before the whole set overwrites the same file.
            active_data.AcceptChanges()
            active_data.WriteXml("J89Y01A.xml")
        End If
        ' The form closes even when the file is missing, so the choices are then lost.
        Me.Close()
    End Sub

End Class
