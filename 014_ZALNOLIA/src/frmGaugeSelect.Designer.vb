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
	Private Sub InitializeComponent()
	End Sub

End Class
