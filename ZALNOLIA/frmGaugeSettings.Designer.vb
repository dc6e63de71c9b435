<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGaugeSettings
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGaugeName As System.Windows.Forms.Label
    Friend WithEvents lstGaugeType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtYellowMinimum As System.Windows.Forms.TextBox
    Friend WithEvents txtYellowMaximum As System.Windows.Forms.TextBox
    Friend WithEvents txtGreenMinimum As System.Windows.Forms.TextBox
    Friend WithEvents txtGreenMaximum As System.Windows.Forms.TextBox
    Friend WithEvents cmbShowGreen As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShowYellow As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShowLowerRed As System.Windows.Forms.ComboBox
    Friend WithEvents txtLowerRedMaximum As System.Windows.Forms.TextBox
    Friend WithEvents txtUpperRedMinimum As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbShowUpperRed As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMinimum As System.Windows.Forms.TextBox
    Friend WithEvents txtMaximum As System.Windows.Forms.TextBox
    Friend WithEvents picBorder As System.Windows.Forms.PictureBox
    Friend WithEvents ctlTestGauge1 As AxpelnoNo.AxctlGauge
    Friend WithEvents ctlTestGauge2 As AxrenveBex.AxctlGauge
    Friend WithEvents ctlTestGauge3 As AxminoDor.AxctlGauge
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGaugeSettings))
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblGaugeName = New System.Windows.Forms.Label
        Me.lstGaugeType = New System.Windows.Forms.ComboBox
        Me.picBorder = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtMinimum = New System.Windows.Forms.TextBox
        Me.txtMaximum = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtYellowMinimum = New System.Windows.Forms.TextBox
        Me.txtYellowMaximum = New System.Windows.Forms.TextBox
        Me.txtGreenMinimum = New System.Windows.Forms.TextBox
        Me.txtGreenMaximum = New System.Windows.Forms.TextBox
        Me.cmbShowGreen = New System.Windows.Forms.ComboBox
        Me.cmbShowYellow = New System.Windows.Forms.ComboBox
        Me.cmbShowLowerRed = New System.Windows.Forms.ComboBox
        Me.txtLowerRedMaximum = New System.Windows.Forms.TextBox
        Me.txtUpperRedMinimum = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbShowUpperRed = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ctlTestGauge1 = New AxpelnoNo.AxctlGauge
        Me.ctlTestGauge2 = New AxrenveBex.AxctlGauge
        Me.ctlTestGauge3 = New AxminoDor.AxctlGauge
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ctlTestGauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlTestGauge2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlTestGauge3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.AccessibleDescription = resources.GetString("cmdClose.AccessibleDescription")
        Me.cmdClose.AccessibleName = resources.GetString("cmdClose.AccessibleName")
        Me.cmdClose.Anchor = CType(resources.GetObject("cmdClose.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
        Me.cmdClose.Dock = CType(resources.GetObject("cmdClose.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdClose.Enabled = CType(resources.GetObject("cmdClose.Enabled"), Boolean)
        Me.cmdClose.FlatStyle = CType(resources.GetObject("cmdClose.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdClose.Font = CType(resources.GetObject("cmdClose.Font"), System.Drawing.Font)
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = CType(resources.GetObject("cmdClose.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdClose.ImageIndex = CType(resources.GetObject("cmdClose.ImageIndex"), Integer)
        Me.cmdClose.ImeMode = CType(resources.GetObject("cmdClose.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdClose.Location = CType(resources.GetObject("cmdClose.Location"), System.Drawing.Point)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = CType(resources.GetObject("cmdClose.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdClose.Size = CType(resources.GetObject("cmdClose.Size"), System.Drawing.Size)
        Me.cmdClose.TabIndex = CType(resources.GetObject("cmdClose.TabIndex"), Integer)
        Me.cmdClose.Text = resources.GetString("cmdClose.Text")
        Me.cmdClose.TextAlign = CType(resources.GetObject("cmdClose.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdClose.Visible = CType(resources.GetObject("cmdClose.Visible"), Boolean)
        '
        'cmdUpdate
        '
        Me.cmdUpdate.AccessibleDescription = resources.GetString("cmdUpdate.AccessibleDescription")
        Me.cmdUpdate.AccessibleName = resources.GetString("cmdUpdate.AccessibleName")
        Me.cmdUpdate.Anchor = CType(resources.GetObject("cmdUpdate.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdUpdate.BackgroundImage = CType(resources.GetObject("cmdUpdate.BackgroundImage"), System.Drawing.Image)
        Me.cmdUpdate.Dock = CType(resources.GetObject("cmdUpdate.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdUpdate.Enabled = CType(resources.GetObject("cmdUpdate.Enabled"), Boolean)
        Me.cmdUpdate.FlatStyle = CType(resources.GetObject("cmdUpdate.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdUpdate.Font = CType(resources.GetObject("cmdUpdate.Font"), System.Drawing.Font)
        Me.cmdUpdate.Image = CType(resources.GetObject("cmdUpdate.Image"), System.Drawing.Image)
        Me.cmdUpdate.ImageAlign = CType(resources.GetObject("cmdUpdate.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdUpdate.ImageIndex = CType(resources.GetObject("cmdUpdate.ImageIndex"), Integer)
        Me.cmdUpdate.ImeMode = CType(resources.GetObject("cmdUpdate.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdUpdate.Location = CType(resources.GetObject("cmdUpdate.Location"), System.Drawing.Point)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = CType(resources.GetObject("cmdUpdate.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdUpdate.Size = CType(resources.GetObject("cmdUpdate.Size"), System.Drawing.Size)
        Me.cmdUpdate.TabIndex = CType(resources.GetObject("cmdUpdate.TabIndex"), Integer)
        Me.cmdUpdate.Text = resources.GetString("cmdUpdate.Text")
        Me.cmdUpdate.TextAlign = CType(resources.GetObject("cmdUpdate.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdUpdate.Visible = CType(resources.GetObject("cmdUpdate.Visible"), Boolean)
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = resources.GetString("GroupBox1.AccessibleDescription")
        Me.GroupBox1.AccessibleName = resources.GetString("GroupBox1.AccessibleName")
        Me.GroupBox1.Anchor = CType(resources.GetObject("GroupBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.Controls.Add(Me.ctlTestGauge3)
        Me.GroupBox1.Controls.Add(Me.ctlTestGauge2)
        Me.GroupBox1.Controls.Add(Me.ctlTestGauge1)
        Me.GroupBox1.Controls.Add(Me.lblGaugeName)
        Me.GroupBox1.Controls.Add(Me.lstGaugeType)
        Me.GroupBox1.Controls.Add(Me.picBorder)
        Me.GroupBox1.Dock = CType(resources.GetObject("GroupBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.GroupBox1.Enabled = CType(resources.GetObject("GroupBox1.Enabled"), Boolean)
        Me.GroupBox1.Font = CType(resources.GetObject("GroupBox1.Font"), System.Drawing.Font)
        Me.GroupBox1.ImeMode = CType(resources.GetObject("GroupBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GroupBox1.Location = CType(resources.GetObject("GroupBox1.Location"), System.Drawing.Point)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = CType(resources.GetObject("GroupBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.GroupBox1.Size = CType(resources.GetObject("GroupBox1.Size"), System.Drawing.Size)
        Me.GroupBox1.TabIndex = CType(resources.GetObject("GroupBox1.TabIndex"), Integer)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = resources.GetString("GroupBox1.Text")
        Me.GroupBox1.Visible = CType(resources.GetObject("GroupBox1.Visible"), Boolean)
        '
        'lblGaugeName
        '
        Me.lblGaugeName.AccessibleDescription = resources.GetString("lblGaugeName.AccessibleDescription")
        Me.lblGaugeName.AccessibleName = resources.GetString("lblGaugeName.AccessibleName")
        Me.lblGaugeName.Anchor = CType(resources.GetObject("lblGaugeName.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblGaugeName.AutoSize = CType(resources.GetObject("lblGaugeName.AutoSize"), Boolean)
        Me.lblGaugeName.BackColor = System.Drawing.Color.Transparent
        Me.lblGaugeName.Dock = CType(resources.GetObject("lblGaugeName.Dock"), System.Windows.Forms.DockStyle)
        Me.lblGaugeName.Enabled = CType(resources.GetObject("lblGaugeName.Enabled"), Boolean)
        Me.lblGaugeName.Font = CType(resources.GetObject("lblGaugeName.Font"), System.Drawing.Font)
        Me.lblGaugeName.Image = CType(resources.GetObject("lblGaugeName.Image"), System.Drawing.Image)
        Me.lblGaugeName.ImageAlign = CType(resources.GetObject("lblGaugeName.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblGaugeName.ImageIndex = CType(resources.GetObject("lblGaugeName.ImageIndex"), Integer)
        Me.lblGaugeName.ImeMode = CType(resources.GetObject("lblGaugeName.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblGaugeName.Location = CType(resources.GetObject("lblGaugeName.Location"), System.Drawing.Point)
        Me.lblGaugeName.Name = "lblGaugeName"
        Me.lblGaugeName.RightToLeft = CType(resources.GetObject("lblGaugeName.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblGaugeName.Size = CType(resources.GetObject("lblGaugeName.Size"), System.Drawing.Size)
        Me.lblGaugeName.TabIndex = CType(resources.GetObject("lblGaugeName.TabIndex"), Integer)
        Me.lblGaugeName.Text = resources.GetString("lblGaugeName.Text")
        Me.lblGaugeName.TextAlign = CType(resources.GetObject("lblGaugeName.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblGaugeName.Visible = CType(resources.GetObject("lblGaugeName.Visible"), Boolean)
        '
        'lstGaugeType
        '
        Me.lstGaugeType.AccessibleDescription = resources.GetString("lstGaugeType.AccessibleDescription")
        Me.lstGaugeType.AccessibleName = resources.GetString("lstGaugeType.AccessibleName")
        Me.lstGaugeType.Anchor = CType(resources.GetObject("lstGaugeType.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lstGaugeType.BackgroundImage = CType(resources.GetObject("lstGaugeType.BackgroundImage"), System.Drawing.Image)
        Me.lstGaugeType.Dock = CType(resources.GetObject("lstGaugeType.Dock"), System.Windows.Forms.DockStyle)
        Me.lstGaugeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstGaugeType.Enabled = CType(resources.GetObject("lstGaugeType.Enabled"), Boolean)
        Me.lstGaugeType.Font = CType(resources.GetObject("lstGaugeType.Font"), System.Drawing.Font)
        Me.lstGaugeType.ImeMode = CType(resources.GetObject("lstGaugeType.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lstGaugeType.IntegralHeight = CType(resources.GetObject("lstGaugeType.IntegralHeight"), Boolean)
        Me.lstGaugeType.ItemHeight = CType(resources.GetObject("lstGaugeType.ItemHeight"), Integer)
        Me.lstGaugeType.Location = CType(resources.GetObject("lstGaugeType.Location"), System.Drawing.Point)
        Me.lstGaugeType.MaxDropDownItems = CType(resources.GetObject("lstGaugeType.MaxDropDownItems"), Integer)
        Me.lstGaugeType.MaxLength = CType(resources.GetObject("lstGaugeType.MaxLength"), Integer)
        Me.lstGaugeType.Name = "lstGaugeType"
        Me.lstGaugeType.RightToLeft = CType(resources.GetObject("lstGaugeType.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lstGaugeType.Size = CType(resources.GetObject("lstGaugeType.Size"), System.Drawing.Size)
        Me.lstGaugeType.TabIndex = CType(resources.GetObject("lstGaugeType.TabIndex"), Integer)
        Me.lstGaugeType.Text = resources.GetString("lstGaugeType.Text")
        Me.lstGaugeType.Visible = CType(resources.GetObject("lstGaugeType.Visible"), Boolean)
        '
        'picBorder
        '
        Me.picBorder.AccessibleDescription = resources.GetString("picBorder.AccessibleDescription")
        Me.picBorder.AccessibleName = resources.GetString("picBorder.AccessibleName")
        Me.picBorder.Anchor = CType(resources.GetObject("picBorder.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picBorder.BackColor = System.Drawing.Color.Black
        Me.picBorder.BackgroundImage = CType(resources.GetObject("picBorder.BackgroundImage"), System.Drawing.Image)
        Me.picBorder.Dock = CType(resources.GetObject("picBorder.Dock"), System.Windows.Forms.DockStyle)
        Me.picBorder.Enabled = CType(resources.GetObject("picBorder.Enabled"), Boolean)
        Me.picBorder.Font = CType(resources.GetObject("picBorder.Font"), System.Drawing.Font)
        Me.picBorder.Image = CType(resources.GetObject("picBorder.Image"), System.Drawing.Image)
        Me.picBorder.ImeMode = CType(resources.GetObject("picBorder.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picBorder.Location = CType(resources.GetObject("picBorder.Location"), System.Drawing.Point)
        Me.picBorder.Name = "picBorder"
        Me.picBorder.RightToLeft = CType(resources.GetObject("picBorder.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picBorder.Size = CType(resources.GetObject("picBorder.Size"), System.Drawing.Size)
        Me.picBorder.SizeMode = CType(resources.GetObject("picBorder.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picBorder.TabIndex = CType(resources.GetObject("picBorder.TabIndex"), Integer)
        Me.picBorder.TabStop = False
        Me.picBorder.Text = resources.GetString("picBorder.Text")
        Me.picBorder.Visible = CType(resources.GetObject("picBorder.Visible"), Boolean)
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = resources.GetString("GroupBox2.AccessibleDescription")
        Me.GroupBox2.AccessibleName = resources.GetString("GroupBox2.AccessibleName")
        Me.GroupBox2.Anchor = CType(resources.GetObject("GroupBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.Controls.Add(Me.txtMinimum)
        Me.GroupBox2.Controls.Add(Me.txtMaximum)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtYellowMinimum)
        Me.GroupBox2.Controls.Add(Me.txtYellowMaximum)
        Me.GroupBox2.Controls.Add(Me.txtGreenMinimum)
        Me.GroupBox2.Controls.Add(Me.txtGreenMaximum)
        Me.GroupBox2.Controls.Add(Me.cmbShowGreen)
        Me.GroupBox2.Controls.Add(Me.cmbShowYellow)
        Me.GroupBox2.Controls.Add(Me.cmbShowLowerRed)
        Me.GroupBox2.Controls.Add(Me.txtLowerRedMaximum)
        Me.GroupBox2.Controls.Add(Me.txtUpperRedMinimum)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbShowUpperRed)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Dock = CType(resources.GetObject("GroupBox2.Dock"), System.Windows.Forms.DockStyle)
        Me.GroupBox2.Enabled = CType(resources.GetObject("GroupBox2.Enabled"), Boolean)
        Me.GroupBox2.Font = CType(resources.GetObject("GroupBox2.Font"), System.Drawing.Font)
        Me.GroupBox2.ImeMode = CType(resources.GetObject("GroupBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GroupBox2.Location = CType(resources.GetObject("GroupBox2.Location"), System.Drawing.Point)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = CType(resources.GetObject("GroupBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.GroupBox2.Size = CType(resources.GetObject("GroupBox2.Size"), System.Drawing.Size)
        Me.GroupBox2.TabIndex = CType(resources.GetObject("GroupBox2.TabIndex"), Integer)
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = resources.GetString("GroupBox2.Text")
        Me.GroupBox2.Visible = CType(resources.GetObject("GroupBox2.Visible"), Boolean)
        '
        'txtMinimum
        '
        Me.txtMinimum.AccessibleDescription = resources.GetString("txtMinimum.AccessibleDescription")
        Me.txtMinimum.AccessibleName = resources.GetString("txtMinimum.AccessibleName")
        Me.txtMinimum.Anchor = CType(resources.GetObject("txtMinimum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtMinimum.AutoSize = CType(resources.GetObject("txtMinimum.AutoSize"), Boolean)
        Me.txtMinimum.BackgroundImage = CType(resources.GetObject("txtMinimum.BackgroundImage"), System.Drawing.Image)
        Me.txtMinimum.Dock = CType(resources.GetObject("txtMinimum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtMinimum.Enabled = CType(resources.GetObject("txtMinimum.Enabled"), Boolean)
        Me.txtMinimum.Font = CType(resources.GetObject("txtMinimum.Font"), System.Drawing.Font)
        Me.txtMinimum.ImeMode = CType(resources.GetObject("txtMinimum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtMinimum.Location = CType(resources.GetObject("txtMinimum.Location"), System.Drawing.Point)
        Me.txtMinimum.MaxLength = CType(resources.GetObject("txtMinimum.MaxLength"), Integer)
        Me.txtMinimum.Multiline = CType(resources.GetObject("txtMinimum.Multiline"), Boolean)
        Me.txtMinimum.Name = "txtMinimum"
        Me.txtMinimum.PasswordChar = CType(resources.GetObject("txtMinimum.PasswordChar"), Char)
        Me.txtMinimum.RightToLeft = CType(resources.GetObject("txtMinimum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtMinimum.ScrollBars = CType(resources.GetObject("txtMinimum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtMinimum.Size = CType(resources.GetObject("txtMinimum.Size"), System.Drawing.Size)
        Me.txtMinimum.TabIndex = CType(resources.GetObject("txtMinimum.TabIndex"), Integer)
        Me.txtMinimum.Text = resources.GetString("txtMinimum.Text")
        Me.txtMinimum.TextAlign = CType(resources.GetObject("txtMinimum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtMinimum.Visible = CType(resources.GetObject("txtMinimum.Visible"), Boolean)
        Me.txtMinimum.WordWrap = CType(resources.GetObject("txtMinimum.WordWrap"), Boolean)
        '
        'txtMaximum
        '
        Me.txtMaximum.AccessibleDescription = resources.GetString("txtMaximum.AccessibleDescription")
        Me.txtMaximum.AccessibleName = resources.GetString("txtMaximum.AccessibleName")
        Me.txtMaximum.Anchor = CType(resources.GetObject("txtMaximum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtMaximum.AutoSize = CType(resources.GetObject("txtMaximum.AutoSize"), Boolean)
        Me.txtMaximum.BackgroundImage = CType(resources.GetObject("txtMaximum.BackgroundImage"), System.Drawing.Image)
        Me.txtMaximum.Dock = CType(resources.GetObject("txtMaximum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtMaximum.Enabled = CType(resources.GetObject("txtMaximum.Enabled"), Boolean)
        Me.txtMaximum.Font = CType(resources.GetObject("txtMaximum.Font"), System.Drawing.Font)
        Me.txtMaximum.ImeMode = CType(resources.GetObject("txtMaximum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtMaximum.Location = CType(resources.GetObject("txtMaximum.Location"), System.Drawing.Point)
        Me.txtMaximum.MaxLength = CType(resources.GetObject("txtMaximum.MaxLength"), Integer)
        Me.txtMaximum.Multiline = CType(resources.GetObject("txtMaximum.Multiline"), Boolean)
        Me.txtMaximum.Name = "txtMaximum"
        Me.txtMaximum.PasswordChar = CType(resources.GetObject("txtMaximum.PasswordChar"), Char)
        Me.txtMaximum.RightToLeft = CType(resources.GetObject("txtMaximum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtMaximum.ScrollBars = CType(resources.GetObject("txtMaximum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtMaximum.Size = CType(resources.GetObject("txtMaximum.Size"), System.Drawing.Size)
        Me.txtMaximum.TabIndex = CType(resources.GetObject("txtMaximum.TabIndex"), Integer)
        Me.txtMaximum.Text = resources.GetString("txtMaximum.Text")
        Me.txtMaximum.TextAlign = CType(resources.GetObject("txtMaximum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtMaximum.Visible = CType(resources.GetObject("txtMaximum.Visible"), Boolean)
        Me.txtMaximum.WordWrap = CType(resources.GetObject("txtMaximum.WordWrap"), Boolean)
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = resources.GetString("Label11.AccessibleDescription")
        Me.Label11.AccessibleName = resources.GetString("Label11.AccessibleName")
        Me.Label11.Anchor = CType(resources.GetObject("Label11.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = CType(resources.GetObject("Label11.AutoSize"), Boolean)
        Me.Label11.Dock = CType(resources.GetObject("Label11.Dock"), System.Windows.Forms.DockStyle)
        Me.Label11.Enabled = CType(resources.GetObject("Label11.Enabled"), Boolean)
        Me.Label11.Font = CType(resources.GetObject("Label11.Font"), System.Drawing.Font)
        Me.Label11.Image = CType(resources.GetObject("Label11.Image"), System.Drawing.Image)
        Me.Label11.ImageAlign = CType(resources.GetObject("Label11.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label11.ImageIndex = CType(resources.GetObject("Label11.ImageIndex"), Integer)
        Me.Label11.ImeMode = CType(resources.GetObject("Label11.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label11.Location = CType(resources.GetObject("Label11.Location"), System.Drawing.Point)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = CType(resources.GetObject("Label11.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label11.Size = CType(resources.GetObject("Label11.Size"), System.Drawing.Size)
        Me.Label11.TabIndex = CType(resources.GetObject("Label11.TabIndex"), Integer)
        Me.Label11.Text = resources.GetString("Label11.Text")
        Me.Label11.TextAlign = CType(resources.GetObject("Label11.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label11.Visible = CType(resources.GetObject("Label11.Visible"), Boolean)
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = resources.GetString("Label12.AccessibleDescription")
        Me.Label12.AccessibleName = resources.GetString("Label12.AccessibleName")
        Me.Label12.Anchor = CType(resources.GetObject("Label12.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = CType(resources.GetObject("Label12.AutoSize"), Boolean)
        Me.Label12.Dock = CType(resources.GetObject("Label12.Dock"), System.Windows.Forms.DockStyle)
        Me.Label12.Enabled = CType(resources.GetObject("Label12.Enabled"), Boolean)
        Me.Label12.Font = CType(resources.GetObject("Label12.Font"), System.Drawing.Font)
        Me.Label12.Image = CType(resources.GetObject("Label12.Image"), System.Drawing.Image)
        Me.Label12.ImageAlign = CType(resources.GetObject("Label12.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label12.ImageIndex = CType(resources.GetObject("Label12.ImageIndex"), Integer)
        Me.Label12.ImeMode = CType(resources.GetObject("Label12.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label12.Location = CType(resources.GetObject("Label12.Location"), System.Drawing.Point)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = CType(resources.GetObject("Label12.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label12.Size = CType(resources.GetObject("Label12.Size"), System.Drawing.Size)
        Me.Label12.TabIndex = CType(resources.GetObject("Label12.TabIndex"), Integer)
        Me.Label12.Text = resources.GetString("Label12.Text")
        Me.Label12.TextAlign = CType(resources.GetObject("Label12.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label12.Visible = CType(resources.GetObject("Label12.Visible"), Boolean)
        '
        'txtYellowMinimum
        '
        Me.txtYellowMinimum.AccessibleDescription = resources.GetString("txtYellowMinimum.AccessibleDescription")
        Me.txtYellowMinimum.AccessibleName = resources.GetString("txtYellowMinimum.AccessibleName")
        Me.txtYellowMinimum.Anchor = CType(resources.GetObject("txtYellowMinimum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtYellowMinimum.AutoSize = CType(resources.GetObject("txtYellowMinimum.AutoSize"), Boolean)
        Me.txtYellowMinimum.BackgroundImage = CType(resources.GetObject("txtYellowMinimum.BackgroundImage"), System.Drawing.Image)
        Me.txtYellowMinimum.Dock = CType(resources.GetObject("txtYellowMinimum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtYellowMinimum.Enabled = CType(resources.GetObject("txtYellowMinimum.Enabled"), Boolean)
        Me.txtYellowMinimum.Font = CType(resources.GetObject("txtYellowMinimum.Font"), System.Drawing.Font)
        Me.txtYellowMinimum.ImeMode = CType(resources.GetObject("txtYellowMinimum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtYellowMinimum.Location = CType(resources.GetObject("txtYellowMinimum.Location"), System.Drawing.Point)
        Me.txtYellowMinimum.MaxLength = CType(resources.GetObject("txtYellowMinimum.MaxLength"), Integer)
        Me.txtYellowMinimum.Multiline = CType(resources.GetObject("txtYellowMinimum.Multiline"), Boolean)
        Me.txtYellowMinimum.Name = "txtYellowMinimum"
        Me.txtYellowMinimum.PasswordChar = CType(resources.GetObject("txtYellowMinimum.PasswordChar"), Char)
        Me.txtYellowMinimum.RightToLeft = CType(resources.GetObject("txtYellowMinimum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtYellowMinimum.ScrollBars = CType(resources.GetObject("txtYellowMinimum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtYellowMinimum.Size = CType(resources.GetObject("txtYellowMinimum.Size"), System.Drawing.Size)
        Me.txtYellowMinimum.TabIndex = CType(resources.GetObject("txtYellowMinimum.TabIndex"), Integer)
        Me.txtYellowMinimum.Text = resources.GetString("txtYellowMinimum.Text")
        Me.txtYellowMinimum.TextAlign = CType(resources.GetObject("txtYellowMinimum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtYellowMinimum.Visible = CType(resources.GetObject("txtYellowMinimum.Visible"), Boolean)
        Me.txtYellowMinimum.WordWrap = CType(resources.GetObject("txtYellowMinimum.WordWrap"), Boolean)
        '
        'txtYellowMaximum
        '
        Me.txtYellowMaximum.AccessibleDescription = resources.GetString("txtYellowMaximum.AccessibleDescription")
        Me.txtYellowMaximum.AccessibleName = resources.GetString("txtYellowMaximum.AccessibleName")
        Me.txtYellowMaximum.Anchor = CType(resources.GetObject("txtYellowMaximum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtYellowMaximum.AutoSize = CType(resources.GetObject("txtYellowMaximum.AutoSize"), Boolean)
        Me.txtYellowMaximum.BackgroundImage = CType(resources.GetObject("txtYellowMaximum.BackgroundImage"), System.Drawing.Image)
        Me.txtYellowMaximum.Dock = CType(resources.GetObject("txtYellowMaximum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtYellowMaximum.Enabled = CType(resources.GetObject("txtYellowMaximum.Enabled"), Boolean)
        Me.txtYellowMaximum.Font = CType(resources.GetObject("txtYellowMaximum.Font"), System.Drawing.Font)
        Me.txtYellowMaximum.ImeMode = CType(resources.GetObject("txtYellowMaximum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtYellowMaximum.Location = CType(resources.GetObject("txtYellowMaximum.Location"), System.Drawing.Point)
        Me.txtYellowMaximum.MaxLength = CType(resources.GetObject("txtYellowMaximum.MaxLength"), Integer)
        Me.txtYellowMaximum.Multiline = CType(resources.GetObject("txtYellowMaximum.Multiline"), Boolean)
        Me.txtYellowMaximum.Name = "txtYellowMaximum"
        Me.txtYellowMaximum.PasswordChar = CType(resources.GetObject("txtYellowMaximum.PasswordChar"), Char)
        Me.txtYellowMaximum.RightToLeft = CType(resources.GetObject("txtYellowMaximum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtYellowMaximum.ScrollBars = CType(resources.GetObject("txtYellowMaximum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtYellowMaximum.Size = CType(resources.GetObject("txtYellowMaximum.Size"), System.Drawing.Size)
        Me.txtYellowMaximum.TabIndex = CType(resources.GetObject("txtYellowMaximum.TabIndex"), Integer)
        Me.txtYellowMaximum.Text = resources.GetString("txtYellowMaximum.Text")
        Me.txtYellowMaximum.TextAlign = CType(resources.GetObject("txtYellowMaximum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtYellowMaximum.Visible = CType(resources.GetObject("txtYellowMaximum.Visible"), Boolean)
        Me.txtYellowMaximum.WordWrap = CType(resources.GetObject("txtYellowMaximum.WordWrap"), Boolean)
        '
        'txtGreenMinimum
        '
        Me.txtGreenMinimum.AccessibleDescription = resources.GetString("txtGreenMinimum.AccessibleDescription")
        Me.txtGreenMinimum.AccessibleName = resources.GetString("txtGreenMinimum.AccessibleName")
        Me.txtGreenMinimum.Anchor = CType(resources.GetObject("txtGreenMinimum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtGreenMinimum.AutoSize = CType(resources.GetObject("txtGreenMinimum.AutoSize"), Boolean)
        Me.txtGreenMinimum.BackgroundImage = CType(resources.GetObject("txtGreenMinimum.BackgroundImage"), System.Drawing.Image)
        Me.txtGreenMinimum.Dock = CType(resources.GetObject("txtGreenMinimum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtGreenMinimum.Enabled = CType(resources.GetObject("txtGreenMinimum.Enabled"), Boolean)
        Me.txtGreenMinimum.Font = CType(resources.GetObject("txtGreenMinimum.Font"), System.Drawing.Font)
        Me.txtGreenMinimum.ImeMode = CType(resources.GetObject("txtGreenMinimum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtGreenMinimum.Location = CType(resources.GetObject("txtGreenMinimum.Location"), System.Drawing.Point)
        Me.txtGreenMinimum.MaxLength = CType(resources.GetObject("txtGreenMinimum.MaxLength"), Integer)
        Me.txtGreenMinimum.Multiline = CType(resources.GetObject("txtGreenMinimum.Multiline"), Boolean)
        Me.txtGreenMinimum.Name = "txtGreenMinimum"
        Me.txtGreenMinimum.PasswordChar = CType(resources.GetObject("txtGreenMinimum.PasswordChar"), Char)
        Me.txtGreenMinimum.RightToLeft = CType(resources.GetObject("txtGreenMinimum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtGreenMinimum.ScrollBars = CType(resources.GetObject("txtGreenMinimum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtGreenMinimum.Size = CType(resources.GetObject("txtGreenMinimum.Size"), System.Drawing.Size)
        Me.txtGreenMinimum.TabIndex = CType(resources.GetObject("txtGreenMinimum.TabIndex"), Integer)
        Me.txtGreenMinimum.Text = resources.GetString("txtGreenMinimum.Text")
        Me.txtGreenMinimum.TextAlign = CType(resources.GetObject("txtGreenMinimum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtGreenMinimum.Visible = CType(resources.GetObject("txtGreenMinimum.Visible"), Boolean)
        Me.txtGreenMinimum.WordWrap = CType(resources.GetObject("txtGreenMinimum.WordWrap"), Boolean)
        '
        'txtGreenMaximum
        '
        Me.txtGreenMaximum.AccessibleDescription = resources.GetString("txtGreenMaximum.AccessibleDescription")
        Me.txtGreenMaximum.AccessibleName = resources.GetString("txtGreenMaximum.AccessibleName")
        Me.txtGreenMaximum.Anchor = CType(resources.GetObject("txtGreenMaximum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtGreenMaximum.AutoSize = CType(resources.GetObject("txtGreenMaximum.AutoSize"), Boolean)
        Me.txtGreenMaximum.BackgroundImage = CType(resources.GetObject("txtGreenMaximum.BackgroundImage"), System.Drawing.Image)
        Me.txtGreenMaximum.Dock = CType(resources.GetObject("txtGreenMaximum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtGreenMaximum.Enabled = CType(resources.GetObject("txtGreenMaximum.Enabled"), Boolean)
        Me.txtGreenMaximum.Font = CType(resources.GetObject("txtGreenMaximum.Font"), System.Drawing.Font)
        Me.txtGreenMaximum.ImeMode = CType(resources.GetObject("txtGreenMaximum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtGreenMaximum.Location = CType(resources.GetObject("txtGreenMaximum.Location"), System.Drawing.Point)
        Me.txtGreenMaximum.MaxLength = CType(resources.GetObject("txtGreenMaximum.MaxLength"), Integer)
        Me.txtGreenMaximum.Multiline = CType(resources.GetObject("txtGreenMaximum.Multiline"), Boolean)
        Me.txtGreenMaximum.Name = "txtGreenMaximum"
        Me.txtGreenMaximum.PasswordChar = CType(resources.GetObject("txtGreenMaximum.PasswordChar"), Char)
        Me.txtGreenMaximum.RightToLeft = CType(resources.GetObject("txtGreenMaximum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtGreenMaximum.ScrollBars = CType(resources.GetObject("txtGreenMaximum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtGreenMaximum.Size = CType(resources.GetObject("txtGreenMaximum.Size"), System.Drawing.Size)
        Me.txtGreenMaximum.TabIndex = CType(resources.GetObject("txtGreenMaximum.TabIndex"), Integer)
        Me.txtGreenMaximum.Text = resources.GetString("txtGreenMaximum.Text")
        Me.txtGreenMaximum.TextAlign = CType(resources.GetObject("txtGreenMaximum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtGreenMaximum.Visible = CType(resources.GetObject("txtGreenMaximum.Visible"), Boolean)
        Me.txtGreenMaximum.WordWrap = CType(resources.GetObject("txtGreenMaximum.WordWrap"), Boolean)
        '
        'cmbShowGreen
        '
        Me.cmbShowGreen.AccessibleDescription = resources.GetString("cmbShowGreen.AccessibleDescription")
        Me.cmbShowGreen.AccessibleName = resources.GetString("cmbShowGreen.AccessibleName")
        Me.cmbShowGreen.Anchor = CType(resources.GetObject("cmbShowGreen.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmbShowGreen.BackgroundImage = CType(resources.GetObject("cmbShowGreen.BackgroundImage"), System.Drawing.Image)
        Me.cmbShowGreen.Dock = CType(resources.GetObject("cmbShowGreen.Dock"), System.Windows.Forms.DockStyle)
        Me.cmbShowGreen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowGreen.Enabled = CType(resources.GetObject("cmbShowGreen.Enabled"), Boolean)
        Me.cmbShowGreen.Font = CType(resources.GetObject("cmbShowGreen.Font"), System.Drawing.Font)
        Me.cmbShowGreen.ImeMode = CType(resources.GetObject("cmbShowGreen.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmbShowGreen.IntegralHeight = CType(resources.GetObject("cmbShowGreen.IntegralHeight"), Boolean)
        Me.cmbShowGreen.ItemHeight = CType(resources.GetObject("cmbShowGreen.ItemHeight"), Integer)
        Me.cmbShowGreen.Items.AddRange(New Object() {resources.GetString("cmbShowGreen.Items"), resources.GetString("cmbShowGreen.Items1")})
        Me.cmbShowGreen.Location = CType(resources.GetObject("cmbShowGreen.Location"), System.Drawing.Point)
        Me.cmbShowGreen.MaxDropDownItems = CType(resources.GetObject("cmbShowGreen.MaxDropDownItems"), Integer)
        Me.cmbShowGreen.MaxLength = CType(resources.GetObject("cmbShowGreen.MaxLength"), Integer)
        Me.cmbShowGreen.Name = "cmbShowGreen"
        Me.cmbShowGreen.RightToLeft = CType(resources.GetObject("cmbShowGreen.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbShowGreen.Size = CType(resources.GetObject("cmbShowGreen.Size"), System.Drawing.Size)
        Me.cmbShowGreen.TabIndex = CType(resources.GetObject("cmbShowGreen.TabIndex"), Integer)
        Me.cmbShowGreen.Text = resources.GetString("cmbShowGreen.Text")
        Me.cmbShowGreen.Visible = CType(resources.GetObject("cmbShowGreen.Visible"), Boolean)
        '
        'cmbShowYellow
        '
        Me.cmbShowYellow.AccessibleDescription = resources.GetString("cmbShowYellow.AccessibleDescription")
        Me.cmbShowYellow.AccessibleName = resources.GetString("cmbShowYellow.AccessibleName")
        Me.cmbShowYellow.Anchor = CType(resources.GetObject("cmbShowYellow.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmbShowYellow.BackgroundImage = CType(resources.GetObject("cmbShowYellow.BackgroundImage"), System.Drawing.Image)
        Me.cmbShowYellow.Dock = CType(resources.GetObject("cmbShowYellow.Dock"), System.Windows.Forms.DockStyle)
        Me.cmbShowYellow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowYellow.Enabled = CType(resources.GetObject("cmbShowYellow.Enabled"), Boolean)
        Me.cmbShowYellow.Font = CType(resources.GetObject("cmbShowYellow.Font"), System.Drawing.Font)
        Me.cmbShowYellow.ImeMode = CType(resources.GetObject("cmbShowYellow.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmbShowYellow.IntegralHeight = CType(resources.GetObject("cmbShowYellow.IntegralHeight"), Boolean)
        Me.cmbShowYellow.ItemHeight = CType(resources.GetObject("cmbShowYellow.ItemHeight"), Integer)
        Me.cmbShowYellow.Items.AddRange(New Object() {resources.GetString("cmbShowYellow.Items"), resources.GetString("cmbShowYellow.Items1")})
        Me.cmbShowYellow.Location = CType(resources.GetObject("cmbShowYellow.Location"), System.Drawing.Point)
        Me.cmbShowYellow.MaxDropDownItems = CType(resources.GetObject("cmbShowYellow.MaxDropDownItems"), Integer)
        Me.cmbShowYellow.MaxLength = CType(resources.GetObject("cmbShowYellow.MaxLength"), Integer)
        Me.cmbShowYellow.Name = "cmbShowYellow"
        Me.cmbShowYellow.RightToLeft = CType(resources.GetObject("cmbShowYellow.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbShowYellow.Size = CType(resources.GetObject("cmbShowYellow.Size"), System.Drawing.Size)
        Me.cmbShowYellow.TabIndex = CType(resources.GetObject("cmbShowYellow.TabIndex"), Integer)
        Me.cmbShowYellow.Text = resources.GetString("cmbShowYellow.Text")
        Me.cmbShowYellow.Visible = CType(resources.GetObject("cmbShowYellow.Visible"), Boolean)
        '
        'cmbShowLowerRed
        '
        Me.cmbShowLowerRed.AccessibleDescription = resources.GetString("cmbShowLowerRed.AccessibleDescription")
        Me.cmbShowLowerRed.AccessibleName = resources.GetString("cmbShowLowerRed.AccessibleName")
        Me.cmbShowLowerRed.Anchor = CType(resources.GetObject("cmbShowLowerRed.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmbShowLowerRed.BackgroundImage = CType(resources.GetObject("cmbShowLowerRed.BackgroundImage"), System.Drawing.Image)
        Me.cmbShowLowerRed.Dock = CType(resources.GetObject("cmbShowLowerRed.Dock"), System.Windows.Forms.DockStyle)
        Me.cmbShowLowerRed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowLowerRed.Enabled = CType(resources.GetObject("cmbShowLowerRed.Enabled"), Boolean)
        Me.cmbShowLowerRed.Font = CType(resources.GetObject("cmbShowLowerRed.Font"), System.Drawing.Font)
        Me.cmbShowLowerRed.ImeMode = CType(resources.GetObject("cmbShowLowerRed.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmbShowLowerRed.IntegralHeight = CType(resources.GetObject("cmbShowLowerRed.IntegralHeight"), Boolean)
        Me.cmbShowLowerRed.ItemHeight = CType(resources.GetObject("cmbShowLowerRed.ItemHeight"), Integer)
        Me.cmbShowLowerRed.Items.AddRange(New Object() {resources.GetString("cmbShowLowerRed.Items"), resources.GetString("cmbShowLowerRed.Items1")})
        Me.cmbShowLowerRed.Location = CType(resources.GetObject("cmbShowLowerRed.Location"), System.Drawing.Point)
        Me.cmbShowLowerRed.MaxDropDownItems = CType(resources.GetObject("cmbShowLowerRed.MaxDropDownItems"), Integer)
        Me.cmbShowLowerRed.MaxLength = CType(resources.GetObject("cmbShowLowerRed.MaxLength"), Integer)
        Me.cmbShowLowerRed.Name = "cmbShowLowerRed"
        Me.cmbShowLowerRed.RightToLeft = CType(resources.GetObject("cmbShowLowerRed.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbShowLowerRed.Size = CType(resources.GetObject("cmbShowLowerRed.Size"), System.Drawing.Size)
        Me.cmbShowLowerRed.TabIndex = CType(resources.GetObject("cmbShowLowerRed.TabIndex"), Integer)
        Me.cmbShowLowerRed.Text = resources.GetString("cmbShowLowerRed.Text")
        Me.cmbShowLowerRed.Visible = CType(resources.GetObject("cmbShowLowerRed.Visible"), Boolean)
        '
        'txtLowerRedMaximum
        '
        Me.txtLowerRedMaximum.AccessibleDescription = resources.GetString("txtLowerRedMaximum.AccessibleDescription")
        Me.txtLowerRedMaximum.AccessibleName = resources.GetString("txtLowerRedMaximum.AccessibleName")
        Me.txtLowerRedMaximum.Anchor = CType(resources.GetObject("txtLowerRedMaximum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtLowerRedMaximum.AutoSize = CType(resources.GetObject("txtLowerRedMaximum.AutoSize"), Boolean)
        Me.txtLowerRedMaximum.BackgroundImage = CType(resources.GetObject("txtLowerRedMaximum.BackgroundImage"), System.Drawing.Image)
        Me.txtLowerRedMaximum.Dock = CType(resources.GetObject("txtLowerRedMaximum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtLowerRedMaximum.Enabled = CType(resources.GetObject("txtLowerRedMaximum.Enabled"), Boolean)
        Me.txtLowerRedMaximum.Font = CType(resources.GetObject("txtLowerRedMaximum.Font"), System.Drawing.Font)
        Me.txtLowerRedMaximum.ImeMode = CType(resources.GetObject("txtLowerRedMaximum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtLowerRedMaximum.Location = CType(resources.GetObject("txtLowerRedMaximum.Location"), System.Drawing.Point)
        Me.txtLowerRedMaximum.MaxLength = CType(resources.GetObject("txtLowerRedMaximum.MaxLength"), Integer)
        Me.txtLowerRedMaximum.Multiline = CType(resources.GetObject("txtLowerRedMaximum.Multiline"), Boolean)
        Me.txtLowerRedMaximum.Name = "txtLowerRedMaximum"
        Me.txtLowerRedMaximum.PasswordChar = CType(resources.GetObject("txtLowerRedMaximum.PasswordChar"), Char)
        Me.txtLowerRedMaximum.RightToLeft = CType(resources.GetObject("txtLowerRedMaximum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtLowerRedMaximum.ScrollBars = CType(resources.GetObject("txtLowerRedMaximum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtLowerRedMaximum.Size = CType(resources.GetObject("txtLowerRedMaximum.Size"), System.Drawing.Size)
        Me.txtLowerRedMaximum.TabIndex = CType(resources.GetObject("txtLowerRedMaximum.TabIndex"), Integer)
        Me.txtLowerRedMaximum.Text = resources.GetString("txtLowerRedMaximum.Text")
        Me.txtLowerRedMaximum.TextAlign = CType(resources.GetObject("txtLowerRedMaximum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtLowerRedMaximum.Visible = CType(resources.GetObject("txtLowerRedMaximum.Visible"), Boolean)
        Me.txtLowerRedMaximum.WordWrap = CType(resources.GetObject("txtLowerRedMaximum.WordWrap"), Boolean)
        '
        'txtUpperRedMinimum
        '
        Me.txtUpperRedMinimum.AccessibleDescription = resources.GetString("txtUpperRedMinimum.AccessibleDescription")
        Me.txtUpperRedMinimum.AccessibleName = resources.GetString("txtUpperRedMinimum.AccessibleName")
        Me.txtUpperRedMinimum.Anchor = CType(resources.GetObject("txtUpperRedMinimum.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtUpperRedMinimum.AutoSize = CType(resources.GetObject("txtUpperRedMinimum.AutoSize"), Boolean)
        Me.txtUpperRedMinimum.BackgroundImage = CType(resources.GetObject("txtUpperRedMinimum.BackgroundImage"), System.Drawing.Image)
        Me.txtUpperRedMinimum.Dock = CType(resources.GetObject("txtUpperRedMinimum.Dock"), System.Windows.Forms.DockStyle)
        Me.txtUpperRedMinimum.Enabled = CType(resources.GetObject("txtUpperRedMinimum.Enabled"), Boolean)
        Me.txtUpperRedMinimum.Font = CType(resources.GetObject("txtUpperRedMinimum.Font"), System.Drawing.Font)
        Me.txtUpperRedMinimum.ImeMode = CType(resources.GetObject("txtUpperRedMinimum.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtUpperRedMinimum.Location = CType(resources.GetObject("txtUpperRedMinimum.Location"), System.Drawing.Point)
        Me.txtUpperRedMinimum.MaxLength = CType(resources.GetObject("txtUpperRedMinimum.MaxLength"), Integer)
        Me.txtUpperRedMinimum.Multiline = CType(resources.GetObject("txtUpperRedMinimum.Multiline"), Boolean)
        Me.txtUpperRedMinimum.Name = "txtUpperRedMinimum"
        Me.txtUpperRedMinimum.PasswordChar = CType(resources.GetObject("txtUpperRedMinimum.PasswordChar"), Char)
        Me.txtUpperRedMinimum.RightToLeft = CType(resources.GetObject("txtUpperRedMinimum.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtUpperRedMinimum.ScrollBars = CType(resources.GetObject("txtUpperRedMinimum.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtUpperRedMinimum.Size = CType(resources.GetObject("txtUpperRedMinimum.Size"), System.Drawing.Size)
        Me.txtUpperRedMinimum.TabIndex = CType(resources.GetObject("txtUpperRedMinimum.TabIndex"), Integer)
        Me.txtUpperRedMinimum.Text = resources.GetString("txtUpperRedMinimum.Text")
        Me.txtUpperRedMinimum.TextAlign = CType(resources.GetObject("txtUpperRedMinimum.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtUpperRedMinimum.Visible = CType(resources.GetObject("txtUpperRedMinimum.Visible"), Boolean)
        Me.txtUpperRedMinimum.WordWrap = CType(resources.GetObject("txtUpperRedMinimum.WordWrap"), Boolean)
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = resources.GetString("Label7.AccessibleDescription")
        Me.Label7.AccessibleName = resources.GetString("Label7.AccessibleName")
        Me.Label7.Anchor = CType(resources.GetObject("Label7.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = CType(resources.GetObject("Label7.AutoSize"), Boolean)
        Me.Label7.Dock = CType(resources.GetObject("Label7.Dock"), System.Windows.Forms.DockStyle)
        Me.Label7.Enabled = CType(resources.GetObject("Label7.Enabled"), Boolean)
        Me.Label7.Font = CType(resources.GetObject("Label7.Font"), System.Drawing.Font)
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.ImageAlign = CType(resources.GetObject("Label7.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label7.ImageIndex = CType(resources.GetObject("Label7.ImageIndex"), Integer)
        Me.Label7.ImeMode = CType(resources.GetObject("Label7.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label7.Location = CType(resources.GetObject("Label7.Location"), System.Drawing.Point)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = CType(resources.GetObject("Label7.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label7.Size = CType(resources.GetObject("Label7.Size"), System.Drawing.Size)
        Me.Label7.TabIndex = CType(resources.GetObject("Label7.TabIndex"), Integer)
        Me.Label7.Text = resources.GetString("Label7.Text")
        Me.Label7.TextAlign = CType(resources.GetObject("Label7.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label7.Visible = CType(resources.GetObject("Label7.Visible"), Boolean)
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = resources.GetString("Label4.AccessibleDescription")
        Me.Label4.AccessibleName = resources.GetString("Label4.AccessibleName")
        Me.Label4.Anchor = CType(resources.GetObject("Label4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = CType(resources.GetObject("Label4.AutoSize"), Boolean)
        Me.Label4.Dock = CType(resources.GetObject("Label4.Dock"), System.Windows.Forms.DockStyle)
        Me.Label4.Enabled = CType(resources.GetObject("Label4.Enabled"), Boolean)
        Me.Label4.Font = CType(resources.GetObject("Label4.Font"), System.Drawing.Font)
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.ImageAlign = CType(resources.GetObject("Label4.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label4.ImageIndex = CType(resources.GetObject("Label4.ImageIndex"), Integer)
        Me.Label4.ImeMode = CType(resources.GetObject("Label4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label4.Location = CType(resources.GetObject("Label4.Location"), System.Drawing.Point)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = CType(resources.GetObject("Label4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label4.Size = CType(resources.GetObject("Label4.Size"), System.Drawing.Size)
        Me.Label4.TabIndex = CType(resources.GetObject("Label4.TabIndex"), Integer)
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = CType(resources.GetObject("Label4.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label4.Visible = CType(resources.GetObject("Label4.Visible"), Boolean)
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = resources.GetString("Label5.AccessibleDescription")
        Me.Label5.AccessibleName = resources.GetString("Label5.AccessibleName")
        Me.Label5.Anchor = CType(resources.GetObject("Label5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = CType(resources.GetObject("Label5.AutoSize"), Boolean)
        Me.Label5.Dock = CType(resources.GetObject("Label5.Dock"), System.Windows.Forms.DockStyle)
        Me.Label5.Enabled = CType(resources.GetObject("Label5.Enabled"), Boolean)
        Me.Label5.Font = CType(resources.GetObject("Label5.Font"), System.Drawing.Font)
        Me.Label5.Image = CType(resources.GetObject("Label5.Image"), System.Drawing.Image)
        Me.Label5.ImageAlign = CType(resources.GetObject("Label5.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label5.ImageIndex = CType(resources.GetObject("Label5.ImageIndex"), Integer)
        Me.Label5.ImeMode = CType(resources.GetObject("Label5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label5.Location = CType(resources.GetObject("Label5.Location"), System.Drawing.Point)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = CType(resources.GetObject("Label5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label5.Size = CType(resources.GetObject("Label5.Size"), System.Drawing.Size)
        Me.Label5.TabIndex = CType(resources.GetObject("Label5.TabIndex"), Integer)
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = CType(resources.GetObject("Label5.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label5.Visible = CType(resources.GetObject("Label5.Visible"), Boolean)
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = resources.GetString("Label6.AccessibleDescription")
        Me.Label6.AccessibleName = resources.GetString("Label6.AccessibleName")
        Me.Label6.Anchor = CType(resources.GetObject("Label6.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = CType(resources.GetObject("Label6.AutoSize"), Boolean)
        Me.Label6.Dock = CType(resources.GetObject("Label6.Dock"), System.Windows.Forms.DockStyle)
        Me.Label6.Enabled = CType(resources.GetObject("Label6.Enabled"), Boolean)
        Me.Label6.Font = CType(resources.GetObject("Label6.Font"), System.Drawing.Font)
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.ImageAlign = CType(resources.GetObject("Label6.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label6.ImageIndex = CType(resources.GetObject("Label6.ImageIndex"), Integer)
        Me.Label6.ImeMode = CType(resources.GetObject("Label6.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label6.Location = CType(resources.GetObject("Label6.Location"), System.Drawing.Point)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = CType(resources.GetObject("Label6.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label6.Size = CType(resources.GetObject("Label6.Size"), System.Drawing.Size)
        Me.Label6.TabIndex = CType(resources.GetObject("Label6.TabIndex"), Integer)
        Me.Label6.Text = resources.GetString("Label6.Text")
        Me.Label6.TextAlign = CType(resources.GetObject("Label6.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label6.Visible = CType(resources.GetObject("Label6.Visible"), Boolean)
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
        Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
        Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
        '
        'cmbShowUpperRed
        '
        Me.cmbShowUpperRed.AccessibleDescription = resources.GetString("cmbShowUpperRed.AccessibleDescription")
        Me.cmbShowUpperRed.AccessibleName = resources.GetString("cmbShowUpperRed.AccessibleName")
        Me.cmbShowUpperRed.Anchor = CType(resources.GetObject("cmbShowUpperRed.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmbShowUpperRed.BackgroundImage = CType(resources.GetObject("cmbShowUpperRed.BackgroundImage"), System.Drawing.Image)
        Me.cmbShowUpperRed.Dock = CType(resources.GetObject("cmbShowUpperRed.Dock"), System.Windows.Forms.DockStyle)
        Me.cmbShowUpperRed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowUpperRed.Enabled = CType(resources.GetObject("cmbShowUpperRed.Enabled"), Boolean)
        Me.cmbShowUpperRed.Font = CType(resources.GetObject("cmbShowUpperRed.Font"), System.Drawing.Font)
        Me.cmbShowUpperRed.ImeMode = CType(resources.GetObject("cmbShowUpperRed.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmbShowUpperRed.IntegralHeight = CType(resources.GetObject("cmbShowUpperRed.IntegralHeight"), Boolean)
        Me.cmbShowUpperRed.ItemHeight = CType(resources.GetObject("cmbShowUpperRed.ItemHeight"), Integer)
        Me.cmbShowUpperRed.Items.AddRange(New Object() {resources.GetString("cmbShowUpperRed.Items"), resources.GetString("cmbShowUpperRed.Items1")})
        Me.cmbShowUpperRed.Location = CType(resources.GetObject("cmbShowUpperRed.Location"), System.Drawing.Point)
        Me.cmbShowUpperRed.MaxDropDownItems = CType(resources.GetObject("cmbShowUpperRed.MaxDropDownItems"), Integer)
        Me.cmbShowUpperRed.MaxLength = CType(resources.GetObject("cmbShowUpperRed.MaxLength"), Integer)
        Me.cmbShowUpperRed.Name = "cmbShowUpperRed"
        Me.cmbShowUpperRed.RightToLeft = CType(resources.GetObject("cmbShowUpperRed.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbShowUpperRed.Size = CType(resources.GetObject("cmbShowUpperRed.Size"), System.Drawing.Size)
        Me.cmbShowUpperRed.TabIndex = CType(resources.GetObject("cmbShowUpperRed.TabIndex"), Integer)
        Me.cmbShowUpperRed.Text = resources.GetString("cmbShowUpperRed.Text")
        Me.cmbShowUpperRed.Visible = CType(resources.GetObject("cmbShowUpperRed.Visible"), Boolean)
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = resources.GetString("Label2.AccessibleDescription")
        Me.Label2.AccessibleName = resources.GetString("Label2.AccessibleName")
        Me.Label2.Anchor = CType(resources.GetObject("Label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = CType(resources.GetObject("Label2.AutoSize"), Boolean)
        Me.Label2.Dock = CType(resources.GetObject("Label2.Dock"), System.Windows.Forms.DockStyle)
        Me.Label2.Enabled = CType(resources.GetObject("Label2.Enabled"), Boolean)
        Me.Label2.Font = CType(resources.GetObject("Label2.Font"), System.Drawing.Font)
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = CType(resources.GetObject("Label2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label2.ImageIndex = CType(resources.GetObject("Label2.ImageIndex"), Integer)
        Me.Label2.ImeMode = CType(resources.GetObject("Label2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label2.Location = CType(resources.GetObject("Label2.Location"), System.Drawing.Point)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = CType(resources.GetObject("Label2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label2.Size = CType(resources.GetObject("Label2.Size"), System.Drawing.Size)
        Me.Label2.TabIndex = CType(resources.GetObject("Label2.TabIndex"), Integer)
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = CType(resources.GetObject("Label2.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label2.Visible = CType(resources.GetObject("Label2.Visible"), Boolean)
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = resources.GetString("Label3.AccessibleDescription")
        Me.Label3.AccessibleName = resources.GetString("Label3.AccessibleName")
        Me.Label3.Anchor = CType(resources.GetObject("Label3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = CType(resources.GetObject("Label3.AutoSize"), Boolean)
        Me.Label3.Dock = CType(resources.GetObject("Label3.Dock"), System.Windows.Forms.DockStyle)
        Me.Label3.Enabled = CType(resources.GetObject("Label3.Enabled"), Boolean)
        Me.Label3.Font = CType(resources.GetObject("Label3.Font"), System.Drawing.Font)
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = CType(resources.GetObject("Label3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label3.ImageIndex = CType(resources.GetObject("Label3.ImageIndex"), Integer)
        Me.Label3.ImeMode = CType(resources.GetObject("Label3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label3.Location = CType(resources.GetObject("Label3.Location"), System.Drawing.Point)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = CType(resources.GetObject("Label3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label3.Size = CType(resources.GetObject("Label3.Size"), System.Drawing.Size)
        Me.Label3.TabIndex = CType(resources.GetObject("Label3.TabIndex"), Integer)
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = CType(resources.GetObject("Label3.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label3.Visible = CType(resources.GetObject("Label3.Visible"), Boolean)
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = resources.GetString("Label8.AccessibleDescription")
        Me.Label8.AccessibleName = resources.GetString("Label8.AccessibleName")
        Me.Label8.Anchor = CType(resources.GetObject("Label8.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = CType(resources.GetObject("Label8.AutoSize"), Boolean)
        Me.Label8.Dock = CType(resources.GetObject("Label8.Dock"), System.Windows.Forms.DockStyle)
        Me.Label8.Enabled = CType(resources.GetObject("Label8.Enabled"), Boolean)
        Me.Label8.Font = CType(resources.GetObject("Label8.Font"), System.Drawing.Font)
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.ImageAlign = CType(resources.GetObject("Label8.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label8.ImageIndex = CType(resources.GetObject("Label8.ImageIndex"), Integer)
        Me.Label8.ImeMode = CType(resources.GetObject("Label8.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label8.Location = CType(resources.GetObject("Label8.Location"), System.Drawing.Point)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = CType(resources.GetObject("Label8.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label8.Size = CType(resources.GetObject("Label8.Size"), System.Drawing.Size)
        Me.Label8.TabIndex = CType(resources.GetObject("Label8.TabIndex"), Integer)
        Me.Label8.Text = resources.GetString("Label8.Text")
        Me.Label8.TextAlign = CType(resources.GetObject("Label8.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label8.Visible = CType(resources.GetObject("Label8.Visible"), Boolean)
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = resources.GetString("Label9.AccessibleDescription")
        Me.Label9.AccessibleName = resources.GetString("Label9.AccessibleName")
        Me.Label9.Anchor = CType(resources.GetObject("Label9.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = CType(resources.GetObject("Label9.AutoSize"), Boolean)
        Me.Label9.Dock = CType(resources.GetObject("Label9.Dock"), System.Windows.Forms.DockStyle)
        Me.Label9.Enabled = CType(resources.GetObject("Label9.Enabled"), Boolean)
        Me.Label9.Font = CType(resources.GetObject("Label9.Font"), System.Drawing.Font)
        Me.Label9.Image = CType(resources.GetObject("Label9.Image"), System.Drawing.Image)
        Me.Label9.ImageAlign = CType(resources.GetObject("Label9.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label9.ImageIndex = CType(resources.GetObject("Label9.ImageIndex"), Integer)
        Me.Label9.ImeMode = CType(resources.GetObject("Label9.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label9.Location = CType(resources.GetObject("Label9.Location"), System.Drawing.Point)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = CType(resources.GetObject("Label9.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label9.Size = CType(resources.GetObject("Label9.Size"), System.Drawing.Size)
        Me.Label9.TabIndex = CType(resources.GetObject("Label9.TabIndex"), Integer)
        Me.Label9.Text = resources.GetString("Label9.Text")
        Me.Label9.TextAlign = CType(resources.GetObject("Label9.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label9.Visible = CType(resources.GetObject("Label9.Visible"), Boolean)
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = resources.GetString("Label10.AccessibleDescription")
        Me.Label10.AccessibleName = resources.GetString("Label10.AccessibleName")
        Me.Label10.Anchor = CType(resources.GetObject("Label10.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = CType(resources.GetObject("Label10.AutoSize"), Boolean)
        Me.Label10.Dock = CType(resources.GetObject("Label10.Dock"), System.Windows.Forms.DockStyle)
        Me.Label10.Enabled = CType(resources.GetObject("Label10.Enabled"), Boolean)
        Me.Label10.Font = CType(resources.GetObject("Label10.Font"), System.Drawing.Font)
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.ImageAlign = CType(resources.GetObject("Label10.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label10.ImageIndex = CType(resources.GetObject("Label10.ImageIndex"), Integer)
        Me.Label10.ImeMode = CType(resources.GetObject("Label10.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label10.Location = CType(resources.GetObject("Label10.Location"), System.Drawing.Point)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = CType(resources.GetObject("Label10.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label10.Size = CType(resources.GetObject("Label10.Size"), System.Drawing.Size)
        Me.Label10.TabIndex = CType(resources.GetObject("Label10.TabIndex"), Integer)
        Me.Label10.Text = resources.GetString("Label10.Text")
        Me.Label10.TextAlign = CType(resources.GetObject("Label10.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label10.Visible = CType(resources.GetObject("Label10.Visible"), Boolean)
        '
        'ctlTestGauge1
        '
        Me.ctlTestGauge1.AccessibleDescription = resources.GetString("ctlTestGauge1.AccessibleDescription")
        Me.ctlTestGauge1.AccessibleName = resources.GetString("ctlTestGauge1.AccessibleName")
        Me.ctlTestGauge1.Anchor = CType(resources.GetObject("ctlTestGauge1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ctlTestGauge1.BackgroundImage = CType(resources.GetObject("ctlTestGauge1.BackgroundImage"), System.Drawing.Image)
        Me.ctlTestGauge1.ContainingControl = Me
        Me.ctlTestGauge1.Dock = CType(resources.GetObject("ctlTestGauge1.Dock"), System.Windows.Forms.DockStyle)
        Me.ctlTestGauge1.Enabled = CType(resources.GetObject("ctlTestGauge1.Enabled"), Boolean)
        Me.ctlTestGauge1.Font = CType(resources.GetObject("ctlTestGauge1.Font"), System.Drawing.Font)
        Me.ctlTestGauge1.ImeMode = CType(resources.GetObject("ctlTestGauge1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ctlTestGauge1.Location = CType(resources.GetObject("ctlTestGauge1.Location"), System.Drawing.Point)
        Me.ctlTestGauge1.Name = "ctlTestGauge1"
        Me.ctlTestGauge1.OcxState = CType(resources.GetObject("ctlTestGauge1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ctlTestGauge1.RightToLeft = CType(resources.GetObject("ctlTestGauge1.RightToLeft"), Boolean)
        Me.ctlTestGauge1.Size = CType(resources.GetObject("ctlTestGauge1.Size"), System.Drawing.Size)
        Me.ctlTestGauge1.TabIndex = CType(resources.GetObject("ctlTestGauge1.TabIndex"), Integer)
        Me.ctlTestGauge1.Text = resources.GetString("ctlTestGauge1.Text")
        Me.ctlTestGauge1.Visible = CType(resources.GetObject("ctlTestGauge1.Visible"), Boolean)
        '
        'ctlTestGauge2
        '
        Me.ctlTestGauge2.AccessibleDescription = resources.GetString("ctlTestGauge2.AccessibleDescription")
        Me.ctlTestGauge2.AccessibleName = resources.GetString("ctlTestGauge2.AccessibleName")
        Me.ctlTestGauge2.Anchor = CType(resources.GetObject("ctlTestGauge2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ctlTestGauge2.BackgroundImage = CType(resources.GetObject("ctlTestGauge2.BackgroundImage"), System.Drawing.Image)
        Me.ctlTestGauge2.ContainingControl = Me
        Me.ctlTestGauge2.Dock = CType(resources.GetObject("ctlTestGauge2.Dock"), System.Windows.Forms.DockStyle)
        Me.ctlTestGauge2.Enabled = CType(resources.GetObject("ctlTestGauge2.Enabled"), Boolean)
        Me.ctlTestGauge2.Font = CType(resources.GetObject("ctlTestGauge2.Font"), System.Drawing.Font)
        Me.ctlTestGauge2.ImeMode = CType(resources.GetObject("ctlTestGauge2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ctlTestGauge2.Location = CType(resources.GetObject("ctlTestGauge2.Location"), System.Drawing.Point)
        Me.ctlTestGauge2.Name = "ctlTestGauge2"
        Me.ctlTestGauge2.OcxState = CType(resources.GetObject("ctlTestGauge2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ctlTestGauge2.RightToLeft = CType(resources.GetObject("ctlTestGauge2.RightToLeft"), Boolean)
        Me.ctlTestGauge2.Size = CType(resources.GetObject("ctlTestGauge2.Size"), System.Drawing.Size)
        Me.ctlTestGauge2.TabIndex = CType(resources.GetObject("ctlTestGauge2.TabIndex"), Integer)
        Me.ctlTestGauge2.Text = resources.GetString("ctlTestGauge2.Text")
        Me.ctlTestGauge2.Visible = CType(resources.GetObject("ctlTestGauge2.Visible"), Boolean)
        '
        'ctlTestGauge3
        '
        Me.ctlTestGauge3.AccessibleDescription = resources.GetString("ctlTestGauge3.AccessibleDescription")
        Me.ctlTestGauge3.AccessibleName = resources.GetString("ctlTestGauge3.AccessibleName")
        Me.ctlTestGauge3.Anchor = CType(resources.GetObject("ctlTestGauge3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ctlTestGauge3.BackgroundImage = CType(resources.GetObject("ctlTestGauge3.BackgroundImage"), System.Drawing.Image)
        Me.ctlTestGauge3.ContainingControl = Me
        Me.ctlTestGauge3.Dock = CType(resources.GetObject("ctlTestGauge3.Dock"), System.Windows.Forms.DockStyle)
        Me.ctlTestGauge3.Enabled = CType(resources.GetObject("ctlTestGauge3.Enabled"), Boolean)
        Me.ctlTestGauge3.Font = CType(resources.GetObject("ctlTestGauge3.Font"), System.Drawing.Font)
        Me.ctlTestGauge3.ImeMode = CType(resources.GetObject("ctlTestGauge3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ctlTestGauge3.Location = CType(resources.GetObject("ctlTestGauge3.Location"), System.Drawing.Point)
        Me.ctlTestGauge3.Name = "ctlTestGauge3"
        Me.ctlTestGauge3.OcxState = CType(resources.GetObject("ctlTestGauge3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ctlTestGauge3.RightToLeft = CType(resources.GetObject("ctlTestGauge3.RightToLeft"), Boolean)
        Me.ctlTestGauge3.Size = CType(resources.GetObject("ctlTestGauge3.Size"), System.Drawing.Size)
        Me.ctlTestGauge3.TabIndex = CType(resources.GetObject("ctlTestGauge3.TabIndex"), Integer)
        Me.ctlTestGauge3.Text = resources.GetString("ctlTestGauge3.Text")
        Me.ctlTestGauge3.Visible = CType(resources.GetObject("ctlTestGauge3.Visible"), Boolean)
        '
        'frmGaugeSettings
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmGaugeSettings"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ctlTestGauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlTestGauge2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlTestGauge3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
