<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowGauges
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents picCorner As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowGauges))
        Me.picCorner = New System.Windows.Forms.PictureBox
        Me.picHandler = New System.Windows.Forms.PictureBox
        Me.ctxGauge = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.chkSwitch = New System.Windows.Forms.CheckBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.picCurtain = New System.Windows.Forms.PictureBox
        Me.sbShowGauges = New System.Windows.Forms.StatusBar
        Me.sbpText = New System.Windows.Forms.StatusBarPanel
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel
        Me.sbpProgressBar = New System.Windows.Forms.StatusBarPanel
        Me.sbDesignMode = New System.Windows.Forms.StatusBarPanel
        Me.tmrUpdateGaugeValues = New System.Timers.Timer
        Me.picFocus = New System.Windows.Forms.PictureBox
        Me.boxAlarms = New System.Windows.Forms.GroupBox
        Me.txtAlarms = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.boxDigitalClock = New System.Windows.Forms.GroupBox
        Me.ctlDigitalClock = New dalteroDigitalClock.ctlDigitalClock
        Me.boxDigitalDate = New System.Windows.Forms.GroupBox
        Me.ctlDigitalDate = New dalteroDigitalDate.ctlDigitalDate
        Me.boxStatus = New System.Windows.Forms.GroupBox
        Me.CtlStatus2 = New daltero705Gauge8.ctl705Status
        CType(Me.picCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCurtain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbDesignMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmrUpdateGaugeValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.boxAlarms.SuspendLayout()
        Me.boxDigitalClock.SuspendLayout()
        Me.boxDigitalDate.SuspendLayout()
        Me.boxStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'picCorner
        '
        Me.picCorner.AccessibleDescription = Nothing
        Me.picCorner.AccessibleName = Nothing
        resources.ApplyResources(Me.picCorner, "picCorner")
        Me.picCorner.BackColor = System.Drawing.Color.Transparent
        Me.picCorner.BackgroundImage = Nothing
        Me.picCorner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCorner.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.picCorner.Font = Nothing
        Me.picCorner.ImageLocation = Nothing
        Me.picCorner.Name = "picCorner"
        Me.picCorner.TabStop = False
        '
        'picHandler
        '
        Me.picHandler.AccessibleDescription = Nothing
        Me.picHandler.AccessibleName = Nothing
        resources.ApplyResources(Me.picHandler, "picHandler")
        Me.picHandler.BackColor = System.Drawing.Color.Gainsboro
        Me.picHandler.BackgroundImage = Nothing
        Me.picHandler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHandler.ContextMenu = Me.ctxGauge
        Me.picHandler.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.picHandler.Font = Nothing
        Me.picHandler.ImageLocation = Nothing
        Me.picHandler.Name = "picHandler"
        Me.picHandler.TabStop = False
        '
        'ctxGauge
        '
        Me.ctxGauge.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem2, Me.MenuItem4})
        resources.ApplyResources(Me.ctxGauge, "ctxGauge")
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 0
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 1
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 2
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        Me.MenuItem4.Index = 3
        '
        'chkSwitch
        '
        Me.chkSwitch.AccessibleDescription = Nothing
        Me.chkSwitch.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSwitch, "chkSwitch")
        Me.chkSwitch.BackgroundImage = Nothing
        Me.chkSwitch.Font = Nothing
        Me.chkSwitch.Name = "chkSwitch"
        '
        'cmdClose
        '
        Me.cmdClose.AccessibleDescription = Nothing
        Me.cmdClose.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.BackgroundImage = Nothing
        Me.cmdClose.Font = Nothing
        Me.cmdClose.Name = "cmdClose"
        '
        'picCurtain
        '
        Me.picCurtain.AccessibleDescription = Nothing
        Me.picCurtain.AccessibleName = Nothing
        resources.ApplyResources(Me.picCurtain, "picCurtain")
        Me.picCurtain.BackColor = System.Drawing.SystemColors.Control
        Me.picCurtain.BackgroundImage = Nothing
        Me.picCurtain.Font = Nothing
        Me.picCurtain.ImageLocation = Nothing
        Me.picCurtain.Name = "picCurtain"
        Me.picCurtain.TabStop = False
        '
        'sbShowGauges
        '
        Me.sbShowGauges.AccessibleDescription = Nothing
        Me.sbShowGauges.AccessibleName = Nothing
        resources.ApplyResources(Me.sbShowGauges, "sbShowGauges")
        Me.sbShowGauges.BackgroundImage = Nothing
        Me.sbShowGauges.Name = "sbShowGauges"
        Me.sbShowGauges.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpText, Me.sbpStatus, Me.sbpProgressBar, Me.sbDesignMode})
        Me.sbShowGauges.ShowPanels = True
        '
        'sbpText
        '
        resources.ApplyResources(Me.sbpText, "sbpText")
        Me.sbpText.Icon = Nothing
        '
        'sbpStatus
        '
        resources.ApplyResources(Me.sbpStatus, "sbpStatus")
        Me.sbpStatus.Icon = Nothing
        '
        'sbpProgressBar
        '
        resources.ApplyResources(Me.sbpProgressBar, "sbpProgressBar")
        Me.sbpProgressBar.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpProgressBar.Icon = Nothing
        '
        'sbDesignMode
        '
        resources.ApplyResources(Me.sbDesignMode, "sbDesignMode")
        Me.sbDesignMode.Icon = Nothing
        '
        'tmrUpdateGaugeValues
        '
        Me.tmrUpdateGaugeValues.Interval = 1000
        Me.tmrUpdateGaugeValues.SynchronizingObject = Me
        '
        'picFocus
        '
        Me.picFocus.AccessibleDescription = Nothing
        Me.picFocus.AccessibleName = Nothing
        resources.ApplyResources(Me.picFocus, "picFocus")
        Me.picFocus.BackColor = System.Drawing.SystemColors.Control
        Me.picFocus.BackgroundImage = Nothing
        Me.picFocus.Font = Nothing
        Me.picFocus.ImageLocation = Nothing
        Me.picFocus.Name = "picFocus"
        Me.picFocus.TabStop = False
        '
        'boxAlarms
        '
        Me.boxAlarms.AccessibleDescription = Nothing
        Me.boxAlarms.AccessibleName = Nothing
        resources.ApplyResources(Me.boxAlarms, "boxAlarms")
        Me.boxAlarms.BackgroundImage = Nothing
        Me.boxAlarms.Controls.Add(Me.txtAlarms)
        Me.boxAlarms.Font = Nothing
        Me.boxAlarms.Name = "boxAlarms"
        Me.boxAlarms.TabStop = False
        '
        'txtAlarms
        '
        Me.txtAlarms.AccessibleDescription = Nothing
        Me.txtAlarms.AccessibleName = Nothing
        resources.ApplyResources(Me.txtAlarms, "txtAlarms")
        Me.txtAlarms.BackColor = System.Drawing.SystemColors.MenuText
        Me.txtAlarms.BackgroundImage = Nothing
        Me.txtAlarms.ForeColor = System.Drawing.Color.Red
        Me.txtAlarms.Name = "txtAlarms"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.AccessibleDescription = Nothing
        Me.ProgressBar1.AccessibleName = Nothing
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.BackgroundImage = Nothing
        Me.ProgressBar1.Font = Nothing
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Step = 1
        '
        'boxDigitalClock
        '
        Me.boxDigitalClock.AccessibleDescription = Nothing
        Me.boxDigitalClock.AccessibleName = Nothing
        resources.ApplyResources(Me.boxDigitalClock, "boxDigitalClock")
        Me.boxDigitalClock.BackgroundImage = Nothing
        Me.boxDigitalClock.Controls.Add(Me.ctlDigitalClock)
        Me.boxDigitalClock.Font = Nothing
        Me.boxDigitalClock.Name = "boxDigitalClock"
        Me.boxDigitalClock.TabStop = False
        '
        'ctlDigitalClock
        '
        Me.ctlDigitalClock.AccessibleDescription = Nothing
        Me.ctlDigitalClock.AccessibleName = Nothing
        resources.ApplyResources(Me.ctlDigitalClock, "ctlDigitalClock")
        Me.ctlDigitalClock.BackColor = System.Drawing.Color.Black
        Me.ctlDigitalClock.BackgroundImage = Nothing
        Me.ctlDigitalClock.ForeColor = System.Drawing.Color.FromArgb(64, 0, 0)
        Me.ctlDigitalClock.Name = "ctlDigitalClock"
        '
        'boxDigitalDate
        '
        Me.boxDigitalDate.AccessibleDescription = Nothing
        Me.boxDigitalDate.AccessibleName = Nothing
        resources.ApplyResources(Me.boxDigitalDate, "boxDigitalDate")
        Me.boxDigitalDate.BackgroundImage = Nothing
        Me.boxDigitalDate.Controls.Add(Me.ctlDigitalDate)
        Me.boxDigitalDate.Font = Nothing
        Me.boxDigitalDate.Name = "boxDigitalDate"
        Me.boxDigitalDate.TabStop = False
        '
        'ctlDigitalDate
        '
        Me.ctlDigitalDate.AccessibleDescription = Nothing
        Me.ctlDigitalDate.AccessibleName = Nothing
        resources.ApplyResources(Me.ctlDigitalDate, "ctlDigitalDate")
        Me.ctlDigitalDate.BackColor = System.Drawing.Color.Black
        Me.ctlDigitalDate.BackgroundImage = Nothing
        Me.ctlDigitalDate.ForeColor = System.Drawing.Color.FromArgb(64, 0, 0)
        Me.ctlDigitalDate.Name = "ctlDigitalDate"
        '
        'boxStatus
        '
        Me.boxStatus.AccessibleDescription = Nothing
        Me.boxStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.boxStatus, "boxStatus")
        Me.boxStatus.BackgroundImage = Nothing
        Me.boxStatus.Controls.Add(Me.CtlStatus2)
        Me.boxStatus.Font = Nothing
        Me.boxStatus.Name = "boxStatus"
        Me.boxStatus.TabStop = False
        '
        'CtlStatus2
        '
        Me.CtlStatus2.AccessibleDescription = Nothing
        Me.CtlStatus2.AccessibleName = Nothing
        resources.ApplyResources(Me.CtlStatus2, "CtlStatus2")
        Me.CtlStatus2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CtlStatus2.BackgroundImage = Nothing
        Me.CtlStatus2.Name = "CtlStatus2"
        '
        'frmShowGauges
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.boxStatus)
        Me.Controls.Add(Me.picCurtain)
        Me.Controls.Add(Me.boxAlarms)
        Me.Controls.Add(Me.sbShowGauges)
        Me.Controls.Add(Me.picCorner)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.chkSwitch)
        Me.Controls.Add(Me.picHandler)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.picFocus)
        Me.Controls.Add(Me.boxDigitalClock)
        Me.Controls.Add(Me.boxDigitalDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Nothing
        Me.Name = "frmShowGauges"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.picCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCurtain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbDesignMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrUpdateGaugeValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.boxAlarms.ResumeLayout(False)
        Me.boxAlarms.PerformLayout()
        Me.boxDigitalClock.ResumeLayout(False)
        Me.boxDigitalDate.ResumeLayout(False)
        Me.boxStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHandler As System.Windows.Forms.PictureBox
    Friend WithEvents chkSwitch As System.Windows.Forms.CheckBox
    Friend WithEvents ctxGauge As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents picCurtain As System.Windows.Forms.PictureBox
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpProgressBar As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbShowGauges As System.Windows.Forms.StatusBar
    Friend WithEvents sbpText As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbDesignMode As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tmrUpdateGaugeValues As System.Timers.Timer
    Friend WithEvents picFocus As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txtAlarms As System.Windows.Forms.TextBox
    Friend WithEvents boxAlarms As System.Windows.Forms.GroupBox
    Friend WithEvents boxDigitalClock As System.Windows.Forms.GroupBox
    Friend WithEvents boxDigitalDate As System.Windows.Forms.GroupBox
    Friend WithEvents ctlDigitalDate As dalteroDigitalDate.ctlDigitalDate
    Friend WithEvents ctlDigitalClock As dalteroDigitalClock.ctlDigitalClock
    Friend WithEvents boxStatus As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents CtlStatus1 As daltero705Gauge8.ctl705Status
    Friend WithEvents CtlStatus2 As daltero705Gauge8.ctl705Status
End Class
