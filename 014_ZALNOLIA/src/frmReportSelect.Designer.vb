Partial Class frmReportSelect
	Inherits System.Windows.Forms.Form

	Friend WithEvents chkNWKVAPR As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWVPRS As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWVPST As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWVPTR As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWKWPR As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWKWPT As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWKWPS As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWKVA As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWKVAR As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWKW As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWVPR As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWVPS As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWVPT As System.Windows.Forms.RadioButton
	Friend WithEvents chkNWF As System.Windows.Forms.RadioButton
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Private Sub InitializeComponent()
	End Sub

End Class
