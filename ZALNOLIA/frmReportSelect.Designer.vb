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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportSelect))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'One RadioButton for each chk field (the WithEvents properties), named after it and placed by its resx Location.
		For Each p As System.Reflection.PropertyInfo In GetType(frmReportSelect).GetProperties(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
			If p.PropertyType Is GetType(System.Windows.Forms.RadioButton) Then
				Dim rb As New System.Windows.Forms.RadioButton
				rb.Name = p.Name
				rb.Size = New System.Drawing.Size(194, 19)
				resources.ApplyResources(rb, p.Name)
				p.SetValue(Me, rb, Nothing)
				Me.GroupBox1.Controls.Add(rb)
			End If
		Next
		resources.ApplyResources(Me.GroupBox1, "GroupBox1")
		Me.GroupBox1.Name = "GroupBox1"
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.Name = "Label2"
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.Name = "Label3"
		resources.ApplyResources(Me.cmdOK, "cmdOK")
		Me.cmdOK.Name = "cmdOK"
		resources.ApplyResources(Me.cmdCancel, "cmdCancel")
		Me.cmdCancel.Name = "cmdCancel"
		resources.ApplyResources(Me, "$this")
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.GroupBox1)
		Me.Name = "frmReportSelect"
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub

End Class
