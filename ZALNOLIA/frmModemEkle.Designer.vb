<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModemEkle
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModemEkle))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.txtSiteID = New System.Windows.Forms.TextBox
    Me.Label12 = New System.Windows.Forms.Label
    Me.chkGSM3 = New System.Windows.Forms.CheckBox
    Me.chkGSM2 = New System.Windows.Forms.CheckBox
    Me.chkGSM1 = New System.Windows.Forms.CheckBox
    Me.Label11 = New System.Windows.Forms.Label
    Me.Label10 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.chkPeryodik = New System.Windows.Forms.CheckBox
    Me.txtSehir = New System.Windows.Forms.TextBox
    Me.txtAciklama = New System.Windows.Forms.TextBox
    Me.txtSantral = New System.Windows.Forms.TextBox
    Me.txtKurulus = New System.Windows.Forms.TextBox
    Me.txtModel = New System.Windows.Forms.TextBox
    Me.txtSeri = New System.Windows.Forms.TextBox
    Me.txtAlan = New System.Windows.Forms.TextBox
    Me.Label8 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.btnTamam = New System.Windows.Forms.Button
    Me.btnIptal = New System.Windows.Forms.Button
    Me.txtTel = New TextBoxValidate.TextBoxValidator
    Me.txtGSM3 = New TextBoxValidate.TextBoxValidator
    Me.txtGSM2 = New TextBoxValidate.TextBoxValidator
    Me.txtGSM1 = New TextBoxValidate.TextBoxValidator
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.AccessibleDescription = Nothing
    Me.GroupBox1.AccessibleName = Nothing
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.BackgroundImage = Nothing
    Me.GroupBox1.Controls.Add(Me.txtGSM3)
    Me.GroupBox1.Controls.Add(Me.txtGSM2)
    Me.GroupBox1.Controls.Add(Me.txtGSM1)
    Me.GroupBox1.Controls.Add(Me.txtTel)
    Me.GroupBox1.Controls.Add(Me.txtSiteID)
    Me.GroupBox1.Controls.Add(Me.Label12)
    Me.GroupBox1.Controls.Add(Me.chkGSM3)
    Me.GroupBox1.Controls.Add(Me.chkGSM2)
    Me.GroupBox1.Controls.Add(Me.chkGSM1)
    Me.GroupBox1.Controls.Add(Me.Label11)
    Me.GroupBox1.Controls.Add(Me.Label10)
    Me.GroupBox1.Controls.Add(Me.Label9)
    Me.GroupBox1.Controls.Add(Me.chkPeryodik)
    Me.GroupBox1.Controls.Add(Me.txtSehir)
    Me.GroupBox1.Controls.Add(Me.txtAciklama)
    Me.GroupBox1.Controls.Add(Me.txtSantral)
    Me.GroupBox1.Controls.Add(Me.txtKurulus)
    Me.GroupBox1.Controls.Add(Me.txtModel)
    Me.GroupBox1.Controls.Add(Me.txtSeri)
    Me.GroupBox1.Controls.Add(Me.txtAlan)
    Me.GroupBox1.Controls.Add(Me.Label8)
    Me.GroupBox1.Controls.Add(Me.Label7)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Font = Nothing
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = False
    '
    'txtSiteID
    '
    Me.txtSiteID.AccessibleDescription = Nothing
    Me.txtSiteID.AccessibleName = Nothing
    resources.ApplyResources(Me.txtSiteID, "txtSiteID")
    Me.txtSiteID.BackgroundImage = Nothing
    Me.txtSiteID.Font = Nothing
    Me.txtSiteID.Name = "txtSiteID"
    '
    'Label12
    '
    Me.Label12.AccessibleDescription = Nothing
    Me.Label12.AccessibleName = Nothing
    resources.ApplyResources(Me.Label12, "Label12")
    Me.Label12.Font = Nothing
    Me.Label12.Name = "Label12"
    '
    'chkGSM3
    '
    Me.chkGSM3.AccessibleDescription = Nothing
    Me.chkGSM3.AccessibleName = Nothing
    resources.ApplyResources(Me.chkGSM3, "chkGSM3")
    Me.chkGSM3.BackgroundImage = Nothing
    Me.chkGSM3.Font = Nothing
    Me.chkGSM3.Name = "chkGSM3"
    Me.chkGSM3.UseVisualStyleBackColor = True
    '
    'chkGSM2
    '
    Me.chkGSM2.AccessibleDescription = Nothing
    Me.chkGSM2.AccessibleName = Nothing
    resources.ApplyResources(Me.chkGSM2, "chkGSM2")
    Me.chkGSM2.BackgroundImage = Nothing
    Me.chkGSM2.Font = Nothing
    Me.chkGSM2.Name = "chkGSM2"
    Me.chkGSM2.UseVisualStyleBackColor = True
    '
    'chkGSM1
    '
    Me.chkGSM1.AccessibleDescription = Nothing
    Me.chkGSM1.AccessibleName = Nothing
    resources.ApplyResources(Me.chkGSM1, "chkGSM1")
    Me.chkGSM1.BackgroundImage = Nothing
    Me.chkGSM1.Font = Nothing
    Me.chkGSM1.Name = "chkGSM1"
    Me.chkGSM1.UseVisualStyleBackColor = True
    '
    'Label11
    '
    Me.Label11.AccessibleDescription = Nothing
    Me.Label11.AccessibleName = Nothing
    resources.ApplyResources(Me.Label11, "Label11")
    Me.Label11.Font = Nothing
    Me.Label11.Name = "Label11"
    '
    'Label10
    '
    Me.Label10.AccessibleDescription = Nothing
    Me.Label10.AccessibleName = Nothing
    resources.ApplyResources(Me.Label10, "Label10")
    Me.Label10.Font = Nothing
    Me.Label10.Name = "Label10"
    '
    'Label9
    '
    Me.Label9.AccessibleDescription = Nothing
    Me.Label9.AccessibleName = Nothing
    resources.ApplyResources(Me.Label9, "Label9")
    Me.Label9.Font = Nothing
    Me.Label9.Name = "Label9"
    '
    'chkPeryodik
    '
    Me.chkPeryodik.AccessibleDescription = Nothing
    Me.chkPeryodik.AccessibleName = Nothing
    resources.ApplyResources(Me.chkPeryodik, "chkPeryodik")
    Me.chkPeryodik.BackgroundImage = Nothing
    Me.chkPeryodik.Font = Nothing
    Me.chkPeryodik.Name = "chkPeryodik"
    Me.chkPeryodik.UseVisualStyleBackColor = True
    '
    'txtSehir
    '
    Me.txtSehir.AccessibleDescription = Nothing
    Me.txtSehir.AccessibleName = Nothing
    resources.ApplyResources(Me.txtSehir, "txtSehir")
    Me.txtSehir.BackgroundImage = Nothing
    Me.txtSehir.Font = Nothing
    Me.txtSehir.Name = "txtSehir"
    '
    'txtAciklama
    '
    Me.txtAciklama.AccessibleDescription = Nothing
    Me.txtAciklama.AccessibleName = Nothing
    resources.ApplyResources(Me.txtAciklama, "txtAciklama")
    Me.txtAciklama.BackgroundImage = Nothing
    Me.txtAciklama.Font = Nothing
    Me.txtAciklama.Name = "txtAciklama"
    '
    'txtSantral
    '
    Me.txtSantral.AccessibleDescription = Nothing
    Me.txtSantral.AccessibleName = Nothing
    resources.ApplyResources(Me.txtSantral, "txtSantral")
    Me.txtSantral.BackgroundImage = Nothing
    Me.txtSantral.Font = Nothing
    Me.txtSantral.Name = "txtSantral"
    '
    'txtKurulus
    '
    Me.txtKurulus.AccessibleDescription = Nothing
    Me.txtKurulus.AccessibleName = Nothing
    resources.ApplyResources(Me.txtKurulus, "txtKurulus")
    Me.txtKurulus.BackgroundImage = Nothing
    Me.txtKurulus.Font = Nothing
    Me.txtKurulus.Name = "txtKurulus"
    '
    'txtModel
    '
    Me.txtModel.AccessibleDescription = Nothing
    Me.txtModel.AccessibleName = Nothing
    resources.ApplyResources(Me.txtModel, "txtModel")
    Me.txtModel.BackgroundImage = Nothing
    Me.txtModel.Font = Nothing
    Me.txtModel.Name = "txtModel"
    '
    'txtSeri
    '
    Me.txtSeri.AccessibleDescription = Nothing
    Me.txtSeri.AccessibleName = Nothing
    resources.ApplyResources(Me.txtSeri, "txtSeri")
    Me.txtSeri.BackgroundImage = Nothing
    Me.txtSeri.Font = Nothing
    Me.txtSeri.Name = "txtSeri"
    '
    'txtAlan
    '
    Me.txtAlan.AccessibleDescription = Nothing
    Me.txtAlan.AccessibleName = Nothing
    resources.ApplyResources(Me.txtAlan, "txtAlan")
    Me.txtAlan.BackgroundImage = Nothing
    Me.txtAlan.Font = Nothing
    Me.txtAlan.Name = "txtAlan"
    '
    'Label8
    '
    Me.Label8.AccessibleDescription = Nothing
    Me.Label8.AccessibleName = Nothing
    resources.ApplyResources(Me.Label8, "Label8")
    Me.Label8.Font = Nothing
    Me.Label8.Name = "Label8"
    '
    'Label7
    '
    Me.Label7.AccessibleDescription = Nothing
    Me.Label7.AccessibleName = Nothing
    resources.ApplyResources(Me.Label7, "Label7")
    Me.Label7.Font = Nothing
    Me.Label7.Name = "Label7"
    '
    'Label6
    '
    Me.Label6.AccessibleDescription = Nothing
    Me.Label6.AccessibleName = Nothing
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.Font = Nothing
    Me.Label6.Name = "Label6"
    '
    'Label5
    '
    Me.Label5.AccessibleDescription = Nothing
    Me.Label5.AccessibleName = Nothing
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.Font = Nothing
    Me.Label5.Name = "Label5"
    '
    'Label4
    '
    Me.Label4.AccessibleDescription = Nothing
    Me.Label4.AccessibleName = Nothing
    resources.ApplyResources(Me.Label4, "Label4")
    Me.Label4.Font = Nothing
    Me.Label4.Name = "Label4"
    '
    'Label3
    '
    Me.Label3.AccessibleDescription = Nothing
    Me.Label3.AccessibleName = Nothing
    resources.ApplyResources(Me.Label3, "Label3")
    Me.Label3.Font = Nothing
    Me.Label3.Name = "Label3"
    '
    'Label2
    '
    Me.Label2.AccessibleDescription = Nothing
    Me.Label2.AccessibleName = Nothing
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.Font = Nothing
    Me.Label2.Name = "Label2"
    '
    'Label1
    '
    Me.Label1.AccessibleDescription = Nothing
    Me.Label1.AccessibleName = Nothing
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Font = Nothing
    Me.Label1.Name = "Label1"
    '
    'btnTamam
    '
    Me.btnTamam.AccessibleDescription = Nothing
    Me.btnTamam.AccessibleName = Nothing
    resources.ApplyResources(Me.btnTamam, "btnTamam")
    Me.btnTamam.BackgroundImage = Nothing
    Me.btnTamam.Font = Nothing
    Me.btnTamam.Name = "btnTamam"
    '
    'btnIptal
    '
    Me.btnIptal.AccessibleDescription = Nothing
    Me.btnIptal.AccessibleName = Nothing
    resources.ApplyResources(Me.btnIptal, "btnIptal")
    Me.btnIptal.BackgroundImage = Nothing
    Me.btnIptal.Font = Nothing
    Me.btnIptal.Name = "btnIptal"
    '
    'txtTel
    '
    Me.txtTel.AccessibleDescription = Nothing
    Me.txtTel.AccessibleName = Nothing
    resources.ApplyResources(Me.txtTel, "txtTel")
    Me.txtTel.BackgroundImage = Nothing
    Me.txtTel.ErrorBackColor = System.Drawing.Color.Red
    Me.txtTel.ErrorForeColor = System.Drawing.Color.White
    Me.txtTel.Font = Nothing
    Me.txtTel.Name = "txtTel"
    Me.txtTel.Required = False
    Me.txtTel.Validation = "^\+?[0-9]*\,?[0-9]*$"
    '
    'txtGSM3
    '
    Me.txtGSM3.AccessibleDescription = Nothing
    Me.txtGSM3.AccessibleName = Nothing
    resources.ApplyResources(Me.txtGSM3, "txtGSM3")
    Me.txtGSM3.BackgroundImage = Nothing
    Me.txtGSM3.ErrorBackColor = System.Drawing.Color.Red
    Me.txtGSM3.ErrorForeColor = System.Drawing.Color.White
    Me.txtGSM3.Font = Nothing
    Me.txtGSM3.Name = "txtGSM3"
    Me.txtGSM3.Required = False
    Me.txtGSM3.Validation = "^\+?[0-9]*\,?[0-9]*$"
    '
    'txtGSM2
    '
    Me.txtGSM2.AccessibleDescription = Nothing
    Me.txtGSM2.AccessibleName = Nothing
    resources.ApplyResources(Me.txtGSM2, "txtGSM2")
    Me.txtGSM2.BackgroundImage = Nothing
    Me.txtGSM2.ErrorBackColor = System.Drawing.Color.Red
    Me.txtGSM2.ErrorForeColor = System.Drawing.Color.White
    Me.txtGSM2.Font = Nothing
    Me.txtGSM2.Name = "txtGSM2"
    Me.txtGSM2.Required = False
    Me.txtGSM2.Validation = "^\+?[0-9]*\,?[0-9]*$"
    '
    'txtGSM1
    '
    Me.txtGSM1.AccessibleDescription = Nothing
    Me.txtGSM1.AccessibleName = Nothing
    resources.ApplyResources(Me.txtGSM1, "txtGSM1")
    Me.txtGSM1.BackgroundImage = Nothing
    Me.txtGSM1.ErrorBackColor = System.Drawing.Color.Red
    Me.txtGSM1.ErrorForeColor = System.Drawing.Color.White
    Me.txtGSM1.Font = Nothing
    Me.txtGSM1.Name = "txtGSM1"
    Me.txtGSM1.Required = False
    Me.txtGSM1.Validation = "^\+?[0-9]*\,?[0-9]*$"
    '
    'frmModemEkle
    '
    Me.AccessibleDescription = Nothing
    Me.AccessibleName = Nothing
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = Nothing
    Me.Controls.Add(Me.btnTamam)
    Me.Controls.Add(Me.btnIptal)
    Me.Controls.Add(Me.GroupBox1)
    Me.Font = Nothing
    Me.Icon = Nothing
    Me.Name = "frmModemEkle"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtSeri As System.Windows.Forms.TextBox
  Friend WithEvents txtAlan As System.Windows.Forms.TextBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtAciklama As System.Windows.Forms.TextBox
  Friend WithEvents txtSantral As System.Windows.Forms.TextBox
  Friend WithEvents txtKurulus As System.Windows.Forms.TextBox
  Friend WithEvents txtModel As System.Windows.Forms.TextBox
  Friend WithEvents btnTamam As System.Windows.Forms.Button
  Friend WithEvents btnIptal As System.Windows.Forms.Button
  Friend WithEvents txtSehir As System.Windows.Forms.TextBox
  Friend WithEvents chkPeryodik As System.Windows.Forms.CheckBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents chkGSM3 As System.Windows.Forms.CheckBox
  Friend WithEvents chkGSM2 As System.Windows.Forms.CheckBox
  Friend WithEvents chkGSM1 As System.Windows.Forms.CheckBox
  Friend WithEvents txtSiteID As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents txtTel As TextBoxValidate.TextBoxValidator
  Friend WithEvents txtGSM3 As TextBoxValidate.TextBoxValidator
  Friend WithEvents txtGSM2 As TextBoxValidate.TextBoxValidator
  Friend WithEvents txtGSM1 As TextBoxValidate.TextBoxValidator
#End Region
End Class
