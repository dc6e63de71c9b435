Partial Class frmGaugeSelect
	Inherits System.Windows.Forms.Form

	Friend WithEvents chkOT As System.Windows.Forms.CheckBox
	Friend WithEvents chkFL As System.Windows.Forms.CheckBox
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdClear As System.Windows.Forms.Button
	Friend WithEvents cmdSelectAll As System.Windows.Forms.Button
	Friend WithEvents cmdDefault As System.Windows.Forms.Button
	Friend WithEvents cmdSettings As System.Windows.Forms.Button
	Friend WithEvents chkNWKWPR As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKWPT As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKWPS As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVAPS As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVAPT As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVAPR As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVARPT As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVARPS As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVARPR As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWCPPS As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWCPPT As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWCPPR As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWTCP As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVA As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKW As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWGOL As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWEC As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWGR As System.Windows.Forms.CheckBox
	Friend WithEvents chkGKVA As System.Windows.Forms.CheckBox
	Friend WithEvents chkGKVAR As System.Windows.Forms.CheckBox
	Friend WithEvents chkGKW As System.Windows.Forms.CheckBox
	Friend WithEvents chkGTEH As System.Windows.Forms.CheckBox
	Friend WithEvents chkGTTSD As System.Windows.Forms.CheckBox
	Friend WithEvents chkGTTSEH As System.Windows.Forms.CheckBox
	Friend WithEvents chkNWKVAR As System.Windows.Forms.CheckBox
	Friend WithEvents chkboxStatus As System.Windows.Forms.CheckBox
	Friend WithEvents chkboxDigitalDate As System.Windows.Forms.CheckBox
	Friend WithEvents chkboxDigitalClock As System.Windows.Forms.CheckBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGaugeSelect))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNWVPR = New System.Windows.Forms.CheckBox()
        Me.chkNWVPS = New System.Windows.Forms.CheckBox()
        Me.chkNWVPT = New System.Windows.Forms.CheckBox()
        Me.chkNWVPRS = New System.Windows.Forms.CheckBox()
        Me.chkNWVPST = New System.Windows.Forms.CheckBox()
        Me.chkNWVPTR = New System.Windows.Forms.CheckBox()
        Me.chkNWCPR = New System.Windows.Forms.CheckBox()
        Me.chkNWCPS = New System.Windows.Forms.CheckBox()
        Me.chkNWCPT = New System.Windows.Forms.CheckBox()
        Me.chkNWF = New System.Windows.Forms.CheckBox()
        Me.chkNWKWPR = New System.Windows.Forms.CheckBox()
        Me.chkNWKVAPR = New System.Windows.Forms.CheckBox()
        Me.chkNWKVARPR = New System.Windows.Forms.CheckBox()
        Me.chkNWCPPR = New System.Windows.Forms.CheckBox()
        Me.chkNWKWPS = New System.Windows.Forms.CheckBox()
        Me.chkNWKVAPS = New System.Windows.Forms.CheckBox()
        Me.chkNWKVARPS = New System.Windows.Forms.CheckBox()
        Me.chkNWCPPS = New System.Windows.Forms.CheckBox()
        Me.chkNWKWPT = New System.Windows.Forms.CheckBox()
        Me.chkNWKVAPT = New System.Windows.Forms.CheckBox()
        Me.chkNWKVARPT = New System.Windows.Forms.CheckBox()
        Me.chkNWCPPT = New System.Windows.Forms.CheckBox()
        Me.chkNWTCP = New System.Windows.Forms.CheckBox()
        Me.chkNWKW = New System.Windows.Forms.CheckBox()
        Me.chkNWKVA = New System.Windows.Forms.CheckBox()
        Me.chkNWKVAR = New System.Windows.Forms.CheckBox()
        Me.chkNWGOL = New System.Windows.Forms.CheckBox()
        Me.chkNWEC = New System.Windows.Forms.CheckBox()
        Me.chkNWGR = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkGVPU = New System.Windows.Forms.CheckBox()
        Me.chkGVPV = New System.Windows.Forms.CheckBox()
        Me.chkGVPW = New System.Windows.Forms.CheckBox()
        Me.chkGVPUV = New System.Windows.Forms.CheckBox()
        Me.chkGVPVW = New System.Windows.Forms.CheckBox()
        Me.chkGVPWU = New System.Windows.Forms.CheckBox()
        Me.chkGCPU = New System.Windows.Forms.CheckBox()
        Me.chkGCPV = New System.Windows.Forms.CheckBox()
        Me.chkGCPW = New System.Windows.Forms.CheckBox()
        Me.chkGF = New System.Windows.Forms.CheckBox()
        Me.chkGKWPU = New System.Windows.Forms.CheckBox()
        Me.chkGKVAPU = New System.Windows.Forms.CheckBox()
        Me.chkGKVARPU = New System.Windows.Forms.CheckBox()
        Me.chkGCPPU = New System.Windows.Forms.CheckBox()
        Me.chkGKWPV = New System.Windows.Forms.CheckBox()
        Me.chkGKVAPV = New System.Windows.Forms.CheckBox()
        Me.chkGKVARPV = New System.Windows.Forms.CheckBox()
        Me.chkGCPPV = New System.Windows.Forms.CheckBox()
        Me.chkGKWPW = New System.Windows.Forms.CheckBox()
        Me.chkGKVAPW = New System.Windows.Forms.CheckBox()
        Me.chkGKVARPW = New System.Windows.Forms.CheckBox()
        Me.chkGCPPW = New System.Windows.Forms.CheckBox()
        Me.chkGTCP = New System.Windows.Forms.CheckBox()
        Me.chkGKW = New System.Windows.Forms.CheckBox()
        Me.chkGKVA = New System.Windows.Forms.CheckBox()
        Me.chkGKVAR = New System.Windows.Forms.CheckBox()
        Me.chkGTKW = New System.Windows.Forms.CheckBox()
        Me.chkGTKVA = New System.Windows.Forms.CheckBox()
        Me.chkGTKVAR = New System.Windows.Forms.CheckBox()
        Me.chkGTEH = New System.Windows.Forms.CheckBox()
        Me.chkGTTSD = New System.Windows.Forms.CheckBox()
        Me.chkGTTSEH = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkOP = New System.Windows.Forms.CheckBox()
        Me.chkWT = New System.Windows.Forms.CheckBox()
        Me.chkOT = New System.Windows.Forms.CheckBox()
        Me.chkFL = New System.Windows.Forms.CheckBox()
        Me.chkAV = New System.Windows.Forms.CheckBox()
        Me.chkMP = New System.Windows.Forms.CheckBox()
        Me.chkSPA = New System.Windows.Forms.CheckBox()
        Me.chkVH = New System.Windows.Forms.CheckBox()
        Me.chkboxStatus = New System.Windows.Forms.CheckBox()
        Me.chkboxDigitalClock = New System.Windows.Forms.CheckBox()
        Me.chkboxDigitalDate = New System.Windows.Forms.CheckBox()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.cmdSettings = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkNWVPR, Me.chkNWVPS, Me.chkNWVPT, Me.chkNWVPRS, Me.chkNWVPST, Me.chkNWVPTR, Me.chkNWCPR, Me.chkNWCPS, Me.chkNWCPT, Me.chkNWF, Me.chkNWKWPR, Me.chkNWKVAPR, Me.chkNWKVARPR, Me.chkNWCPPR, Me.chkNWKWPS, Me.chkNWKVAPS, Me.chkNWKVARPS, Me.chkNWCPPS, Me.chkNWKWPT, Me.chkNWKVAPT, Me.chkNWKVARPT, Me.chkNWCPPT, Me.chkNWTCP, Me.chkNWKW, Me.chkNWKVA, Me.chkNWKVAR, Me.chkNWGOL, Me.chkNWEC, Me.chkNWGR})
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        resources.ApplyResources(Me.chkNWVPR, "chkNWVPR")
        Me.chkNWVPR.Name = "chkNWVPR"
        resources.ApplyResources(Me.chkNWVPS, "chkNWVPS")
        Me.chkNWVPS.Name = "chkNWVPS"
        resources.ApplyResources(Me.chkNWVPT, "chkNWVPT")
        Me.chkNWVPT.Name = "chkNWVPT"
        resources.ApplyResources(Me.chkNWVPRS, "chkNWVPRS")
        Me.chkNWVPRS.Name = "chkNWVPRS"
        resources.ApplyResources(Me.chkNWVPST, "chkNWVPST")
        Me.chkNWVPST.Name = "chkNWVPST"
        resources.ApplyResources(Me.chkNWVPTR, "chkNWVPTR")
        Me.chkNWVPTR.Name = "chkNWVPTR"
        resources.ApplyResources(Me.chkNWCPR, "chkNWCPR")
        Me.chkNWCPR.Name = "chkNWCPR"
        resources.ApplyResources(Me.chkNWCPS, "chkNWCPS")
        Me.chkNWCPS.Name = "chkNWCPS"
        resources.ApplyResources(Me.chkNWCPT, "chkNWCPT")
        Me.chkNWCPT.Name = "chkNWCPT"
        resources.ApplyResources(Me.chkNWF, "chkNWF")
        Me.chkNWF.Name = "chkNWF"
        resources.ApplyResources(Me.chkNWKWPR, "chkNWKWPR")
        Me.chkNWKWPR.Name = "chkNWKWPR"
        resources.ApplyResources(Me.chkNWKVAPR, "chkNWKVAPR")
        Me.chkNWKVAPR.Name = "chkNWKVAPR"
        resources.ApplyResources(Me.chkNWKVARPR, "chkNWKVARPR")
        Me.chkNWKVARPR.Name = "chkNWKVARPR"
        resources.ApplyResources(Me.chkNWCPPR, "chkNWCPPR")
        Me.chkNWCPPR.Name = "chkNWCPPR"
        resources.ApplyResources(Me.chkNWKWPS, "chkNWKWPS")
        Me.chkNWKWPS.Name = "chkNWKWPS"
        resources.ApplyResources(Me.chkNWKVAPS, "chkNWKVAPS")
        Me.chkNWKVAPS.Name = "chkNWKVAPS"
        resources.ApplyResources(Me.chkNWKVARPS, "chkNWKVARPS")
        Me.chkNWKVARPS.Name = "chkNWKVARPS"
        resources.ApplyResources(Me.chkNWCPPS, "chkNWCPPS")
        Me.chkNWCPPS.Name = "chkNWCPPS"
        resources.ApplyResources(Me.chkNWKWPT, "chkNWKWPT")
        Me.chkNWKWPT.Name = "chkNWKWPT"
        resources.ApplyResources(Me.chkNWKVAPT, "chkNWKVAPT")
        Me.chkNWKVAPT.Name = "chkNWKVAPT"
        resources.ApplyResources(Me.chkNWKVARPT, "chkNWKVARPT")
        Me.chkNWKVARPT.Name = "chkNWKVARPT"
        resources.ApplyResources(Me.chkNWCPPT, "chkNWCPPT")
        Me.chkNWCPPT.Name = "chkNWCPPT"
        resources.ApplyResources(Me.chkNWTCP, "chkNWTCP")
        Me.chkNWTCP.Name = "chkNWTCP"
        resources.ApplyResources(Me.chkNWKW, "chkNWKW")
        Me.chkNWKW.Name = "chkNWKW"
        resources.ApplyResources(Me.chkNWKVA, "chkNWKVA")
        Me.chkNWKVA.Name = "chkNWKVA"
        resources.ApplyResources(Me.chkNWKVAR, "chkNWKVAR")
        Me.chkNWKVAR.Name = "chkNWKVAR"
        resources.ApplyResources(Me.chkNWGOL, "chkNWGOL")
        Me.chkNWGOL.Name = "chkNWGOL"
        resources.ApplyResources(Me.chkNWEC, "chkNWEC")
        Me.chkNWEC.Name = "chkNWEC"
        resources.ApplyResources(Me.chkNWGR, "chkNWGR")
        Me.chkNWGR.Name = "chkNWGR"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkGVPU, Me.chkGVPV, Me.chkGVPW, Me.chkGVPUV, Me.chkGVPVW, Me.chkGVPWU, Me.chkGCPU, Me.chkGCPV, Me.chkGCPW, Me.chkGF, Me.chkGKWPU, Me.chkGKVAPU, Me.chkGKVARPU, Me.chkGCPPU, Me.chkGKWPV, Me.chkGKVAPV, Me.chkGKVARPV, Me.chkGCPPV, Me.chkGKWPW, Me.chkGKVAPW, Me.chkGKVARPW, Me.chkGCPPW, Me.chkGTCP, Me.chkGKW, Me.chkGKVA, Me.chkGKVAR, Me.chkGTKW, Me.chkGTKVA, Me.chkGTKVAR, Me.chkGTEH, Me.chkGTTSD, Me.chkGTTSEH})
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        resources.ApplyResources(Me.chkGVPU, "chkGVPU")
        Me.chkGVPU.Name = "chkGVPU"
        resources.ApplyResources(Me.chkGVPV, "chkGVPV")
        Me.chkGVPV.Name = "chkGVPV"
        resources.ApplyResources(Me.chkGVPW, "chkGVPW")
        Me.chkGVPW.Name = "chkGVPW"
        resources.ApplyResources(Me.chkGVPUV, "chkGVPUV")
        Me.chkGVPUV.Name = "chkGVPUV"
        resources.ApplyResources(Me.chkGVPVW, "chkGVPVW")
        Me.chkGVPVW.Name = "chkGVPVW"
        resources.ApplyResources(Me.chkGVPWU, "chkGVPWU")
        Me.chkGVPWU.Name = "chkGVPWU"
        resources.ApplyResources(Me.chkGCPU, "chkGCPU")
        Me.chkGCPU.Name = "chkGCPU"
        resources.ApplyResources(Me.chkGCPV, "chkGCPV")
        Me.chkGCPV.Name = "chkGCPV"
        resources.ApplyResources(Me.chkGCPW, "chkGCPW")
        Me.chkGCPW.Name = "chkGCPW"
        resources.ApplyResources(Me.chkGF, "chkGF")
        Me.chkGF.Name = "chkGF"
        resources.ApplyResources(Me.chkGKWPU, "chkGKWPU")
        Me.chkGKWPU.Name = "chkGKWPU"
        resources.ApplyResources(Me.chkGKVAPU, "chkGKVAPU")
        Me.chkGKVAPU.Name = "chkGKVAPU"
        resources.ApplyResources(Me.chkGKVARPU, "chkGKVARPU")
        Me.chkGKVARPU.Name = "chkGKVARPU"
        resources.ApplyResources(Me.chkGCPPU, "chkGCPPU")
        Me.chkGCPPU.Name = "chkGCPPU"
        resources.ApplyResources(Me.chkGKWPV, "chkGKWPV")
        Me.chkGKWPV.Name = "chkGKWPV"
        resources.ApplyResources(Me.chkGKVAPV, "chkGKVAPV")
        Me.chkGKVAPV.Name = "chkGKVAPV"
        resources.ApplyResources(Me.chkGKVARPV, "chkGKVARPV")
        Me.chkGKVARPV.Name = "chkGKVARPV"
        resources.ApplyResources(Me.chkGCPPV, "chkGCPPV")
        Me.chkGCPPV.Name = "chkGCPPV"
        resources.ApplyResources(Me.chkGKWPW, "chkGKWPW")
        Me.chkGKWPW.Name = "chkGKWPW"
        resources.ApplyResources(Me.chkGKVAPW, "chkGKVAPW")
        Me.chkGKVAPW.Name = "chkGKVAPW"
        resources.ApplyResources(Me.chkGKVARPW, "chkGKVARPW")
        Me.chkGKVARPW.Name = "chkGKVARPW"
        resources.ApplyResources(Me.chkGCPPW, "chkGCPPW")
        Me.chkGCPPW.Name = "chkGCPPW"
        resources.ApplyResources(Me.chkGTCP, "chkGTCP")
        Me.chkGTCP.Name = "chkGTCP"
        resources.ApplyResources(Me.chkGKW, "chkGKW")
        Me.chkGKW.Name = "chkGKW"
        resources.ApplyResources(Me.chkGKVA, "chkGKVA")
        Me.chkGKVA.Name = "chkGKVA"
        resources.ApplyResources(Me.chkGKVAR, "chkGKVAR")
        Me.chkGKVAR.Name = "chkGKVAR"
        resources.ApplyResources(Me.chkGTKW, "chkGTKW")
        Me.chkGTKW.Name = "chkGTKW"
        resources.ApplyResources(Me.chkGTKVA, "chkGTKVA")
        Me.chkGTKVA.Name = "chkGTKVA"
        resources.ApplyResources(Me.chkGTKVAR, "chkGTKVAR")
        Me.chkGTKVAR.Name = "chkGTKVAR"
        resources.ApplyResources(Me.chkGTEH, "chkGTEH")
        Me.chkGTEH.Name = "chkGTEH"
        resources.ApplyResources(Me.chkGTTSD, "chkGTTSD")
        Me.chkGTTSD.Name = "chkGTTSD"
        resources.ApplyResources(Me.chkGTTSEH, "chkGTTSEH")
        Me.chkGTTSEH.Name = "chkGTTSEH"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkOP, Me.chkWT, Me.chkOT, Me.chkFL, Me.chkAV, Me.chkMP, Me.chkSPA, Me.chkVH, Me.chkboxStatus, Me.chkboxDigitalClock, Me.chkboxDigitalDate})
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        resources.ApplyResources(Me.chkOP, "chkOP")
        Me.chkOP.Name = "chkOP"
        resources.ApplyResources(Me.chkWT, "chkWT")
        Me.chkWT.Name = "chkWT"
        resources.ApplyResources(Me.chkOT, "chkOT")
        Me.chkOT.Name = "chkOT"
        resources.ApplyResources(Me.chkFL, "chkFL")
        Me.chkFL.Name = "chkFL"
        resources.ApplyResources(Me.chkAV, "chkAV")
        Me.chkAV.Name = "chkAV"
        resources.ApplyResources(Me.chkMP, "chkMP")
        Me.chkMP.Name = "chkMP"
        resources.ApplyResources(Me.chkSPA, "chkSPA")
        Me.chkSPA.Name = "chkSPA"
        resources.ApplyResources(Me.chkVH, "chkVH")
        Me.chkVH.Name = "chkVH"
        resources.ApplyResources(Me.chkboxStatus, "chkboxStatus")
        Me.chkboxStatus.Name = "chkboxStatus"
        resources.ApplyResources(Me.chkboxDigitalClock, "chkboxDigitalClock")
        Me.chkboxDigitalClock.Name = "chkboxDigitalClock"
        resources.ApplyResources(Me.chkboxDigitalDate, "chkboxDigitalDate")
        Me.chkboxDigitalDate.Name = "chkboxDigitalDate"
        '
        'cmdSelectAll
        '
        resources.ApplyResources(Me.cmdSelectAll, "cmdSelectAll")
        Me.cmdSelectAll.Name = "cmdSelectAll"
        '
        'cmdClear
        '
        resources.ApplyResources(Me.cmdClear, "cmdClear")
        Me.cmdClear.Name = "cmdClear"
        '
        'cmdDefault
        '
        resources.ApplyResources(Me.cmdDefault, "cmdDefault")
        Me.cmdDefault.Name = "cmdDefault"
        '
        'cmdSettings
        '
        resources.ApplyResources(Me.cmdSettings, "cmdSettings")
        Me.cmdSettings.Name = "cmdSettings"
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmGaugeSelect
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.cmdCancel
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.GroupBox2, Me.GroupBox3, Me.cmdSelectAll, Me.cmdClear, Me.cmdDefault, Me.cmdSettings, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGaugeSelect"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
