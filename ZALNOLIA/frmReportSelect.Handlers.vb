Option Strict Off
Option Explicit On
Partial Public Class frmReportSelect
	Inherits System.Windows.Forms.Form
	
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '--- if no items are selected give a warning.
        Dim selectedNum As Integer

        For Each ctl In Controls
            '-- these are the groupboxes
            If ctl.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                ' Every child is cast to RadioButton, so these group boxes must hold only radio
                ' buttons; any other control throws InvalidCastException.
                For Each ctl2 In ctl.Controls
                    If ctl2.Checked Then selectedNum = selectedNum + 1
                Next
            End If
        Next
        If selectedNum = 0 Then
            MsgBox(LocRM.GetString("errGraphSelect"))
            Exit Sub
        Else
            Dim chartWindow As New frmChart
            ' The chart window opens modeless, and this dialog stays open behind it.
            chartWindow.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each radio shows its gauge's text from J89Y01A.xml (column "text" plus reg_language) and is
    ''' tagged with the gauge's name, the data_name of its rows in report.txt. None starts checked
    ''' and OK is the default button, so OK with no choice gives errGraphSelect.
    ''' </summary>
    Private Sub frmReportSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xmlDataset As New DataSet()
        xmlDataset.ReadXml(ggsFile)
        gaugeNames = New Scripting.Dictionary
        For Each row As DataRow In xmlDataset.Tables(0).Rows
            gaugeNames(row("name")) = row("text" & reg_language)
        Next
        For Each ctl2 In GroupBox1.Controls
            ctl2.Tag = Mid(ctl2.Name, 4)
            ctl2.Text = gaugeNames(ctl2.Tag)
        Next
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
