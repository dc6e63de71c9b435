Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrRecieveData = New System.Timers.Timer
        Me.btnParamSettings = New System.Windows.Forms.Button
        Me.tmrDownloadSW = New System.Timers.Timer
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.tmrLogXML = New System.Timers.Timer
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lstGelenAramalar = New System.Windows.Forms.ListView
        Me.dataID1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.siteID = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.time = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.alarm = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstNoktalar = New System.Windows.Forms.ListView
        Me.Id = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cData = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.sehir = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.alan = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.seri = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Site = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Telefon = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.model = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Kurulus = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Santral = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.aciklama = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.durum = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.PeryodikArama = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GSM1No = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GSM1Ara = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GSM2No = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GSM2Ara = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GSM3No = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GSM3Ara = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeğiştirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetayGösterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.txtStatus = New System.Windows.Forms.ListBox
        Me.btnKapat = New System.Windows.Forms.Button
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnProgramSettings = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btGaugePositioning = New System.Windows.Forms.Button
        Me.btnGaugeSelection = New System.Windows.Forms.Button
        Me.btnGaugeConfig = New System.Windows.Forms.Button
        Me.btnLoadSharing = New System.Windows.Forms.Button
        Me.notifyMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnStartSoftware = New System.Windows.Forms.Button
        Me.cmdReset = New System.Windows.Forms.Button
        Me.cmdExecute = New System.Windows.Forms.Button
        Me.cmdDownloadMode = New System.Windows.Forms.Button
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.btnReport = New System.Windows.Forms.Button
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grpModem = New System.Windows.Forms.GroupBox
        Me.btnIncoming = New System.Windows.Forms.Button
        Me.ChkBoxArsiv = New System.Windows.Forms.CheckBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.btnDailyCall = New System.Windows.Forms.Button
        Me.cmbDakika = New System.Windows.Forms.ComboBox
        Me.btnDailyStop = New System.Windows.Forms.Button
        Me.cmbSaat = New System.Windows.Forms.ComboBox
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.chkMainPeryodik = New System.Windows.Forms.CheckBox
        Me.btnCall = New System.Windows.Forms.Button
        Me.txtMainTel = New System.Windows.Forms.TextBox
        Me.txtMainAlan = New System.Windows.Forms.TextBox
        Me.txtMerkez = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnChange = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnModem = New System.Windows.Forms.RadioButton
        Me.btnLocal = New System.Windows.Forms.RadioButton
        Me.sbpComNo = New System.Windows.Forms.StatusBarPanel
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel
        Me.sbpProgressBar = New System.Windows.Forms.StatusBarPanel
        Me.sbr = New System.Windows.Forms.StatusBar
        Me.tmrRS232 = New System.Timers.Timer
        Me.SerialPortOne = New System.IO.Ports.SerialPort(Me.components)
        Me.grpChanges = New System.Windows.Forms.GroupBox
        Me.btnTamam = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtTel = New TextBoxValidate.TextBoxValidator
        Me.txtGSM3 = New TextBoxValidate.TextBoxValidator
        Me.txtGSM2 = New TextBoxValidate.TextBoxValidator
        Me.txtGSM1 = New TextBoxValidate.TextBoxValidator
        Me.chkGSM3 = New System.Windows.Forms.CheckBox
        Me.chkGSM2 = New System.Windows.Forms.CheckBox
        Me.chkGSM1 = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtSiteID = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDurum = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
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
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnIptal = New System.Windows.Forms.Button
        Me.tmrReceiveSendModem = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCallModems = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReceiveAlarmModem = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPortTwo = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrInternetModem = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        CType(Me.tmrRecieveData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmrDownloadSW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmrLogXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpModem.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.sbpComNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmrRS232, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpChanges.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrRecieveData
        '
        Me.tmrRecieveData.SynchronizingObject = Me
        '
        'btnParamSettings
        '
        Me.btnParamSettings.AccessibleDescription = Nothing
        Me.btnParamSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.btnParamSettings, "btnParamSettings")
        Me.btnParamSettings.BackgroundImage = Nothing
        Me.btnParamSettings.Font = Nothing
        Me.btnParamSettings.Name = "btnParamSettings"
        '
        'tmrDownloadSW
        '
        Me.tmrDownloadSW.Interval = 10
        Me.tmrDownloadSW.SynchronizingObject = Me
        '
        'NotifyIcon1
        '
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        '
        'dlgOpen
        '
        resources.ApplyResources(Me.dlgOpen, "dlgOpen")
        '
        'tmrLogXML
        '
        Me.tmrLogXML.Enabled = True
        Me.tmrLogXML.Interval = 30000
        Me.tmrLogXML.SynchronizingObject = Me
        '
        'GroupBox8
        '
        Me.GroupBox8.AccessibleDescription = Nothing
        Me.GroupBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.BackgroundImage = Nothing
        Me.GroupBox8.Controls.Add(Me.lstGelenAramalar)
        Me.GroupBox8.Controls.Add(Me.lstNoktalar)
        Me.GroupBox8.Controls.Add(Me.ProgressBar1)
        Me.GroupBox8.Controls.Add(Me.txtStatus)
        Me.GroupBox8.Font = Nothing
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'lstGelenAramalar
        '
        Me.lstGelenAramalar.AccessibleDescription = Nothing
        Me.lstGelenAramalar.AccessibleName = Nothing
        resources.ApplyResources(Me.lstGelenAramalar, "lstGelenAramalar")
        Me.lstGelenAramalar.AllowColumnReorder = True
        Me.lstGelenAramalar.BackgroundImage = Nothing
        Me.lstGelenAramalar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.dataID1, Me.siteID, Me.time, Me.alarm})
        Me.lstGelenAramalar.Font = Nothing
        Me.lstGelenAramalar.FullRowSelect = True
        Me.lstGelenAramalar.GridLines = True
        Me.lstGelenAramalar.MultiSelect = False
        Me.lstGelenAramalar.Name = "lstGelenAramalar"
        Me.lstGelenAramalar.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstGelenAramalar.UseCompatibleStateImageBehavior = False
        Me.lstGelenAramalar.View = System.Windows.Forms.View.Details
        '
        'dataID1
        '
        resources.ApplyResources(Me.dataID1, "dataID1")
        '
        'siteID
        '
        resources.ApplyResources(Me.siteID, "siteID")
        '
        'time
        '
        resources.ApplyResources(Me.time, "time")
        '
        'alarm
        '
        resources.ApplyResources(Me.alarm, "alarm")
        '
        'lstNoktalar
        '
        Me.lstNoktalar.AccessibleDescription = Nothing
        Me.lstNoktalar.AccessibleName = Nothing
        resources.ApplyResources(Me.lstNoktalar, "lstNoktalar")
        Me.lstNoktalar.AllowColumnReorder = True
        Me.lstNoktalar.BackgroundImage = Nothing
        Me.lstNoktalar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Id, Me.cData, Me.sehir, Me.alan, Me.seri, Me.Site, Me.Telefon, Me.model, Me.Kurulus, Me.Santral, Me.aciklama, Me.durum, Me.PeryodikArama, Me.GSM1No, Me.GSM1Ara, Me.GSM2No, Me.GSM2Ara, Me.GSM3No, Me.GSM3Ara})
        Me.lstNoktalar.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lstNoktalar.Font = Nothing
        Me.lstNoktalar.FullRowSelect = True
        Me.lstNoktalar.GridLines = True
        Me.lstNoktalar.MultiSelect = False
        Me.lstNoktalar.Name = "lstNoktalar"
        Me.lstNoktalar.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstNoktalar.UseCompatibleStateImageBehavior = False
        Me.lstNoktalar.View = System.Windows.Forms.View.Details
        '
        'Id
        '
        resources.ApplyResources(Me.Id, "Id")
        '
        'cData
        '
        resources.ApplyResources(Me.cData, "cData")
        '
        'sehir
        '
        resources.ApplyResources(Me.sehir, "sehir")
        '
        'alan
        '
        resources.ApplyResources(Me.alan, "alan")
        '
        'seri
        '
        resources.ApplyResources(Me.seri, "seri")
        '
        'Site
        '
        resources.ApplyResources(Me.Site, "Site")
        '
        'Telefon
        '
        resources.ApplyResources(Me.Telefon, "Telefon")
        '
        'model
        '
        resources.ApplyResources(Me.model, "model")
        '
        'Kurulus
        '
        resources.ApplyResources(Me.Kurulus, "Kurulus")
        '
        'Santral
        '
        resources.ApplyResources(Me.Santral, "Santral")
        '
        'aciklama
        '
        resources.ApplyResources(Me.aciklama, "aciklama")
        '
        'durum
        '
        resources.ApplyResources(Me.durum, "durum")
        '
        'PeryodikArama
        '
        resources.ApplyResources(Me.PeryodikArama, "PeryodikArama")
        '
        'GSM1No
        '
        resources.ApplyResources(Me.GSM1No, "GSM1No")
        '
        'GSM1Ara
        '
        resources.ApplyResources(Me.GSM1Ara, "GSM1Ara")
        '
        'GSM2No
        '
        resources.ApplyResources(Me.GSM2No, "GSM2No")
        '
        'GSM2Ara
        '
        resources.ApplyResources(Me.GSM2Ara, "GSM2Ara")
        '
        'GSM3No
        '
        resources.ApplyResources(Me.GSM3No, "GSM3No")
        '
        'GSM3Ara
        '
        resources.ApplyResources(Me.GSM3Ara, "GSM3Ara")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.AccessibleDescription = Nothing
        Me.ContextMenuStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.BackgroundImage = Nothing
        Me.ContextMenuStrip1.Font = Nothing
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeğiştirToolStripMenuItem, Me.SilToolStripMenuItem, Me.DetayGösterToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'DeğiştirToolStripMenuItem
        '
        Me.DeğiştirToolStripMenuItem.AccessibleDescription = Nothing
        Me.DeğiştirToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.DeğiştirToolStripMenuItem, "DeğiştirToolStripMenuItem")
        Me.DeğiştirToolStripMenuItem.BackgroundImage = Nothing
        Me.DeğiştirToolStripMenuItem.Name = "DeğiştirToolStripMenuItem"
        Me.DeğiştirToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'SilToolStripMenuItem
        '
        Me.SilToolStripMenuItem.AccessibleDescription = Nothing
        Me.SilToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.SilToolStripMenuItem, "SilToolStripMenuItem")
        Me.SilToolStripMenuItem.BackgroundImage = Nothing
        Me.SilToolStripMenuItem.Name = "SilToolStripMenuItem"
        Me.SilToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'DetayGösterToolStripMenuItem
        '
        Me.DetayGösterToolStripMenuItem.AccessibleDescription = Nothing
        Me.DetayGösterToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.DetayGösterToolStripMenuItem, "DetayGösterToolStripMenuItem")
        Me.DetayGösterToolStripMenuItem.BackgroundImage = Nothing
        Me.DetayGösterToolStripMenuItem.Name = "DetayGösterToolStripMenuItem"
        Me.DetayGösterToolStripMenuItem.ShortcutKeyDisplayString = Nothing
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
        'txtStatus
        '
        Me.txtStatus.AccessibleDescription = Nothing
        Me.txtStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.txtStatus, "txtStatus")
        Me.txtStatus.BackColor = System.Drawing.SystemColors.MenuText
        Me.txtStatus.BackgroundImage = Nothing
        Me.txtStatus.Font = Nothing
        Me.txtStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtStatus.FormattingEnabled = True
        Me.txtStatus.Name = "txtStatus"
        '
        'btnKapat
        '
        Me.btnKapat.AccessibleDescription = Nothing
        Me.btnKapat.AccessibleName = Nothing
        resources.ApplyResources(Me.btnKapat, "btnKapat")
        Me.btnKapat.BackgroundImage = Nothing
        Me.btnKapat.Font = Nothing
        Me.btnKapat.Name = "btnKapat"
        Me.btnKapat.UseVisualStyleBackColor = True
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Magenta
        Me.imgList.Images.SetKeyName(0, "")
        Me.imgList.Images.SetKeyName(1, "")
        Me.imgList.Images.SetKeyName(2, "")
        Me.imgList.Images.SetKeyName(3, "")
        Me.imgList.Images.SetKeyName(4, "")
        Me.imgList.Images.SetKeyName(5, "")
        Me.imgList.Images.SetKeyName(6, "")
        Me.imgList.Images.SetKeyName(7, "")
        Me.imgList.Images.SetKeyName(8, "")
        Me.imgList.Images.SetKeyName(9, "")
        Me.imgList.Images.SetKeyName(10, "")
        Me.imgList.Images.SetKeyName(11, "")
        Me.imgList.Images.SetKeyName(12, "")
        Me.imgList.Images.SetKeyName(13, "")
        Me.imgList.Images.SetKeyName(14, "")
        Me.imgList.Images.SetKeyName(15, "")
        Me.imgList.Images.SetKeyName(16, "")
        Me.imgList.Images.SetKeyName(17, "")
        Me.imgList.Images.SetKeyName(18, "")
        Me.imgList.Images.SetKeyName(19, "")
        Me.imgList.Images.SetKeyName(20, "")
        Me.imgList.Images.SetKeyName(21, "")
        Me.imgList.Images.SetKeyName(22, "")
        '
        'MenuItem5
        '
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        Me.MenuItem5.Index = 1
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        Me.MenuItem4.Index = 0
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = -1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5})
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.AccessibleDescription = Nothing
        Me.GroupBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.BackgroundImage = Nothing
        Me.GroupBox5.Controls.Add(Me.btnProgramSettings)
        Me.GroupBox5.Font = Nothing
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'btnProgramSettings
        '
        Me.btnProgramSettings.AccessibleDescription = Nothing
        Me.btnProgramSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.btnProgramSettings, "btnProgramSettings")
        Me.btnProgramSettings.BackgroundImage = Nothing
        Me.btnProgramSettings.Font = Nothing
        Me.btnProgramSettings.Name = "btnProgramSettings"
        '
        'GroupBox4
        '
        Me.GroupBox4.AccessibleDescription = Nothing
        Me.GroupBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackgroundImage = Nothing
        Me.GroupBox4.Controls.Add(Me.btGaugePositioning)
        Me.GroupBox4.Controls.Add(Me.btnGaugeSelection)
        Me.GroupBox4.Controls.Add(Me.btnGaugeConfig)
        Me.GroupBox4.Font = Nothing
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'btGaugePositioning
        '
        Me.btGaugePositioning.AccessibleDescription = Nothing
        Me.btGaugePositioning.AccessibleName = Nothing
        resources.ApplyResources(Me.btGaugePositioning, "btGaugePositioning")
        Me.btGaugePositioning.BackgroundImage = Nothing
        Me.btGaugePositioning.Font = Nothing
        Me.btGaugePositioning.Name = "btGaugePositioning"
        '
        'btnGaugeSelection
        '
        Me.btnGaugeSelection.AccessibleDescription = Nothing
        Me.btnGaugeSelection.AccessibleName = Nothing
        resources.ApplyResources(Me.btnGaugeSelection, "btnGaugeSelection")
        Me.btnGaugeSelection.BackgroundImage = Nothing
        Me.btnGaugeSelection.Font = Nothing
        Me.btnGaugeSelection.Name = "btnGaugeSelection"
        '
        'btnGaugeConfig
        '
        Me.btnGaugeConfig.AccessibleDescription = Nothing
        Me.btnGaugeConfig.AccessibleName = Nothing
        resources.ApplyResources(Me.btnGaugeConfig, "btnGaugeConfig")
        Me.btnGaugeConfig.BackgroundImage = Nothing
        Me.btnGaugeConfig.Font = Nothing
        Me.btnGaugeConfig.Name = "btnGaugeConfig"
        '
        'btnLoadSharing
        '
        Me.btnLoadSharing.AccessibleDescription = Nothing
        Me.btnLoadSharing.AccessibleName = Nothing
        resources.ApplyResources(Me.btnLoadSharing, "btnLoadSharing")
        Me.btnLoadSharing.BackgroundImage = Nothing
        Me.btnLoadSharing.Font = Nothing
        Me.btnLoadSharing.Name = "btnLoadSharing"
        '
        'notifyMenu1
        '
        Me.notifyMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3})
        resources.ApplyResources(Me.notifyMenu1, "notifyMenu1")
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.AccessibleDescription = Nothing
        Me.GroupBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.BackgroundImage = Nothing
        Me.GroupBox7.Controls.Add(Me.btnStartSoftware)
        Me.GroupBox7.Controls.Add(Me.cmdReset)
        Me.GroupBox7.Controls.Add(Me.cmdExecute)
        Me.GroupBox7.Controls.Add(Me.cmdDownloadMode)
        Me.GroupBox7.Controls.Add(Me.cmdDownload)
        Me.GroupBox7.Font = Nothing
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'btnStartSoftware
        '
        Me.btnStartSoftware.AccessibleDescription = Nothing
        Me.btnStartSoftware.AccessibleName = Nothing
        resources.ApplyResources(Me.btnStartSoftware, "btnStartSoftware")
        Me.btnStartSoftware.BackColor = System.Drawing.Color.Chartreuse
        Me.btnStartSoftware.BackgroundImage = Nothing
        Me.btnStartSoftware.Font = Nothing
        Me.btnStartSoftware.Name = "btnStartSoftware"
        Me.btnStartSoftware.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        resources.ApplyResources(Me.cmdReset, "cmdReset")
        Me.cmdReset.Name = "cmdReset"
        '
        'cmdExecute
        '
        resources.ApplyResources(Me.cmdExecute, "cmdExecute")
        Me.cmdExecute.Name = "cmdExecute"
        '
        'cmdDownloadMode
        '
        resources.ApplyResources(Me.cmdDownloadMode, "cmdDownloadMode")
        Me.cmdDownloadMode.Name = "cmdDownloadMode"
        '
        'cmdDownload
        '
        resources.ApplyResources(Me.cmdDownload, "cmdDownload")
        Me.cmdDownload.Name = "cmdDownload"
        '
        'MenuItem16
        '
        resources.ApplyResources(Me.MenuItem16, "MenuItem16")
        Me.MenuItem16.Index = -1
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem19, Me.MenuItem18})
        '
        'MenuItem19
        '
        resources.ApplyResources(Me.MenuItem19, "MenuItem19")
        Me.MenuItem19.Index = 0
        '
        'MenuItem18
        '
        resources.ApplyResources(Me.MenuItem18, "MenuItem18")
        Me.MenuItem18.Index = 1
        '
        'MenuItem7
        '
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        Me.MenuItem7.Index = -1
        '
        'MenuItem17
        '
        resources.ApplyResources(Me.MenuItem17, "MenuItem17")
        Me.MenuItem17.Index = -1
        '
        'btnReport
        '
        Me.btnReport.AccessibleDescription = Nothing
        Me.btnReport.AccessibleName = Nothing
        resources.ApplyResources(Me.btnReport, "btnReport")
        Me.btnReport.BackgroundImage = Nothing
        Me.btnReport.Font = Nothing
        Me.btnReport.Name = "btnReport"
        '
        'dlgSave
        '
        resources.ApplyResources(Me.dlgSave, "dlgSave")
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.grpModem)
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Controls.Add(Me.btnModem)
        Me.GroupBox1.Controls.Add(Me.btnLocal)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'grpModem
        '
        Me.grpModem.AccessibleDescription = Nothing
        Me.grpModem.AccessibleName = Nothing
        resources.ApplyResources(Me.grpModem, "grpModem")
        Me.grpModem.BackgroundImage = Nothing
        Me.grpModem.Controls.Add(Me.btnIncoming)
        Me.grpModem.Controls.Add(Me.ChkBoxArsiv)
        Me.grpModem.Controls.Add(Me.DateTimePicker1)
        Me.grpModem.Controls.Add(Me.GroupBox11)
        Me.grpModem.Controls.Add(Me.btnKapat)
        Me.grpModem.Controls.Add(Me.btnCall)
        Me.grpModem.Controls.Add(Me.txtMainTel)
        Me.grpModem.Controls.Add(Me.txtMainAlan)
        Me.grpModem.Controls.Add(Me.txtMerkez)
        Me.grpModem.Controls.Add(Me.Label3)
        Me.grpModem.Controls.Add(Me.Label2)
        Me.grpModem.Controls.Add(Me.Label1)
        Me.grpModem.Controls.Add(Me.btnChange)
        Me.grpModem.Controls.Add(Me.btnAdd)
        Me.grpModem.Font = Nothing
        Me.grpModem.Name = "grpModem"
        Me.grpModem.TabStop = False
        '
        'btnIncoming
        '
        Me.btnIncoming.AccessibleDescription = Nothing
        Me.btnIncoming.AccessibleName = Nothing
        resources.ApplyResources(Me.btnIncoming, "btnIncoming")
        Me.btnIncoming.BackgroundImage = Nothing
        Me.btnIncoming.Font = Nothing
        Me.btnIncoming.Name = "btnIncoming"
        '
        'ChkBoxArsiv
        '
        Me.ChkBoxArsiv.AccessibleDescription = Nothing
        Me.ChkBoxArsiv.AccessibleName = Nothing
        resources.ApplyResources(Me.ChkBoxArsiv, "ChkBoxArsiv")
        Me.ChkBoxArsiv.BackgroundImage = Nothing
        Me.ChkBoxArsiv.Font = Nothing
        Me.ChkBoxArsiv.Name = "ChkBoxArsiv"
        Me.ChkBoxArsiv.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.AccessibleDescription = Nothing
        Me.DateTimePicker1.AccessibleName = Nothing
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.BackgroundImage = Nothing
        Me.DateTimePicker1.CalendarFont = Nothing
        Me.DateTimePicker1.CustomFormat = Nothing
        Me.DateTimePicker1.Font = Nothing
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'GroupBox11
        '
        Me.GroupBox11.AccessibleDescription = Nothing
        Me.GroupBox11.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.BackgroundImage = Nothing
        Me.GroupBox11.Controls.Add(Me.btnDailyCall)
        Me.GroupBox11.Controls.Add(Me.cmbDakika)
        Me.GroupBox11.Controls.Add(Me.btnDailyStop)
        Me.GroupBox11.Controls.Add(Me.cmbSaat)
        Me.GroupBox11.Controls.Add(Me.btnKaydet)
        Me.GroupBox11.Controls.Add(Me.chkMainPeryodik)
        Me.GroupBox11.Font = Nothing
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'btnDailyCall
        '
        Me.btnDailyCall.AccessibleDescription = Nothing
        Me.btnDailyCall.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDailyCall, "btnDailyCall")
        Me.btnDailyCall.BackgroundImage = Nothing
        Me.btnDailyCall.Font = Nothing
        Me.btnDailyCall.ImageList = Me.imgList
        Me.btnDailyCall.Name = "btnDailyCall"
        '
        'cmbDakika
        '
        Me.cmbDakika.AccessibleDescription = Nothing
        Me.cmbDakika.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbDakika, "cmbDakika")
        Me.cmbDakika.BackgroundImage = Nothing
        Me.cmbDakika.Font = Nothing
        Me.cmbDakika.FormattingEnabled = True
        Me.cmbDakika.Items.AddRange(New Object() {resources.GetString("cmbDakika.Items"), resources.GetString("cmbDakika.Items1"), resources.GetString("cmbDakika.Items2"), resources.GetString("cmbDakika.Items3"), resources.GetString("cmbDakika.Items4"), resources.GetString("cmbDakika.Items5"), resources.GetString("cmbDakika.Items6"), resources.GetString("cmbDakika.Items7"), resources.GetString("cmbDakika.Items8"), resources.GetString("cmbDakika.Items9"), resources.GetString("cmbDakika.Items10"), resources.GetString("cmbDakika.Items11"), resources.GetString("cmbDakika.Items12"), resources.GetString("cmbDakika.Items13"), resources.GetString("cmbDakika.Items14"), resources.GetString("cmbDakika.Items15"), resources.GetString("cmbDakika.Items16"), resources.GetString("cmbDakika.Items17"), resources.GetString("cmbDakika.Items18"), resources.GetString("cmbDakika.Items19"), resources.GetString("cmbDakika.Items20"), resources.GetString("cmbDakika.Items21"), resources.GetString("cmbDakika.Items22"), resources.GetString("cmbDakika.Items23"), resources.GetString("cmbDakika.Items24"), resources.GetString("cmbDakika.Items25"), resources.GetString("cmbDakika.Items26"), resources.GetString("cmbDakika.Items27"), resources.GetString("cmbDakika.Items28"), resources.GetString("cmbDakika.Items29"), resources.GetString("cmbDakika.Items30"), resources.GetString("cmbDakika.Items31"), resources.GetString("cmbDakika.Items32"), resources.GetString("cmbDakika.Items33"), resources.GetString("cmbDakika.Items34"), resources.GetString("cmbDakika.Items35"), resources.GetString("cmbDakika.Items36"), resources.GetString("cmbDakika.Items37"), resources.GetString("cmbDakika.Items38"), resources.GetString("cmbDakika.Items39"), resources.GetString("cmbDakika.Items40"), resources.GetString("cmbDakika.Items41"), resources.GetString("cmbDakika.Items42"), resources.GetString("cmbDakika.Items43"), resources.GetString("cmbDakika.Items44"), resources.GetString("cmbDakika.Items45"), resources.GetString("cmbDakika.Items46"), resources.GetString("cmbDakika.Items47"), resources.GetString("cmbDakika.Items48"), resources.GetString("cmbDakika.Items49"), resources.GetString("cmbDakika.Items50"), resources.GetString("cmbDakika.Items51"), resources.GetString("cmbDakika.Items52"), resources.GetString("cmbDakika.Items53"), resources.GetString("cmbDakika.Items54"), resources.GetString("cmbDakika.Items55"), resources.GetString("cmbDakika.Items56"), resources.GetString("cmbDakika.Items57"), resources.GetString("cmbDakika.Items58"), resources.GetString("cmbDakika.Items59")})
        Me.cmbDakika.Name = "cmbDakika"
        '
        'btnDailyStop
        '
        Me.btnDailyStop.AccessibleDescription = Nothing
        Me.btnDailyStop.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDailyStop, "btnDailyStop")
        Me.btnDailyStop.BackgroundImage = Nothing
        Me.btnDailyStop.Font = Nothing
        Me.btnDailyStop.ImageList = Me.imgList
        Me.btnDailyStop.Name = "btnDailyStop"
        '
        'cmbSaat
        '
        Me.cmbSaat.AccessibleDescription = Nothing
        Me.cmbSaat.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbSaat, "cmbSaat")
        Me.cmbSaat.BackgroundImage = Nothing
        Me.cmbSaat.Font = Nothing
        Me.cmbSaat.FormattingEnabled = True
        Me.cmbSaat.Items.AddRange(New Object() {resources.GetString("cmbSaat.Items"), resources.GetString("cmbSaat.Items1"), resources.GetString("cmbSaat.Items2"), resources.GetString("cmbSaat.Items3"), resources.GetString("cmbSaat.Items4"), resources.GetString("cmbSaat.Items5"), resources.GetString("cmbSaat.Items6"), resources.GetString("cmbSaat.Items7"), resources.GetString("cmbSaat.Items8"), resources.GetString("cmbSaat.Items9"), resources.GetString("cmbSaat.Items10"), resources.GetString("cmbSaat.Items11"), resources.GetString("cmbSaat.Items12"), resources.GetString("cmbSaat.Items13"), resources.GetString("cmbSaat.Items14"), resources.GetString("cmbSaat.Items15"), resources.GetString("cmbSaat.Items16"), resources.GetString("cmbSaat.Items17"), resources.GetString("cmbSaat.Items18"), resources.GetString("cmbSaat.Items19"), resources.GetString("cmbSaat.Items20"), resources.GetString("cmbSaat.Items21"), resources.GetString("cmbSaat.Items22"), resources.GetString("cmbSaat.Items23")})
        Me.cmbSaat.Name = "cmbSaat"
        '
        'btnKaydet
        '
        Me.btnKaydet.AccessibleDescription = Nothing
        Me.btnKaydet.AccessibleName = Nothing
        resources.ApplyResources(Me.btnKaydet, "btnKaydet")
        Me.btnKaydet.BackgroundImage = Nothing
        Me.btnKaydet.Font = Nothing
        Me.btnKaydet.ImageList = Me.imgList
        Me.btnKaydet.Name = "btnKaydet"
        '
        'chkMainPeryodik
        '
        Me.chkMainPeryodik.AccessibleDescription = Nothing
        Me.chkMainPeryodik.AccessibleName = Nothing
        resources.ApplyResources(Me.chkMainPeryodik, "chkMainPeryodik")
        Me.chkMainPeryodik.BackgroundImage = Nothing
        Me.chkMainPeryodik.Font = Nothing
        Me.chkMainPeryodik.Name = "chkMainPeryodik"
        Me.chkMainPeryodik.UseVisualStyleBackColor = True
        '
        'btnCall
        '
        Me.btnCall.AccessibleDescription = Nothing
        Me.btnCall.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCall, "btnCall")
        Me.btnCall.BackgroundImage = Nothing
        Me.btnCall.Font = Nothing
        Me.btnCall.ImageList = Me.imgList
        Me.btnCall.Name = "btnCall"
        '
        'txtMainTel
        '
        Me.txtMainTel.AccessibleDescription = Nothing
        Me.txtMainTel.AccessibleName = Nothing
        resources.ApplyResources(Me.txtMainTel, "txtMainTel")
        Me.txtMainTel.BackgroundImage = Nothing
        Me.txtMainTel.Font = Nothing
        Me.txtMainTel.Name = "txtMainTel"
        '
        'txtMainAlan
        '
        Me.txtMainAlan.AccessibleDescription = Nothing
        Me.txtMainAlan.AccessibleName = Nothing
        resources.ApplyResources(Me.txtMainAlan, "txtMainAlan")
        Me.txtMainAlan.BackgroundImage = Nothing
        Me.txtMainAlan.Font = Nothing
        Me.txtMainAlan.Name = "txtMainAlan"
        '
        'txtMerkez
        '
        Me.txtMerkez.AccessibleDescription = Nothing
        Me.txtMerkez.AccessibleName = Nothing
        resources.ApplyResources(Me.txtMerkez, "txtMerkez")
        Me.txtMerkez.BackgroundImage = Nothing
        Me.txtMerkez.Font = Nothing
        Me.txtMerkez.Name = "txtMerkez"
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
        'btnChange
        '
        Me.btnChange.AccessibleDescription = Nothing
        Me.btnChange.AccessibleName = Nothing
        resources.ApplyResources(Me.btnChange, "btnChange")
        Me.btnChange.BackgroundImage = Nothing
        Me.btnChange.Font = Nothing
        Me.btnChange.Name = "btnChange"
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleDescription = Nothing
        Me.btnAdd.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.BackgroundImage = Nothing
        Me.btnAdd.Font = Nothing
        Me.btnAdd.ImageList = Me.imgList
        Me.btnAdd.Name = "btnAdd"
        '
        'GroupBox9
        '
        Me.GroupBox9.AccessibleDescription = Nothing
        Me.GroupBox9.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.BackgroundImage = Nothing
        Me.GroupBox9.Controls.Add(Me.btnConnect)
        Me.GroupBox9.Controls.Add(Me.btnDisconnect)
        Me.GroupBox9.Font = Nothing
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'btnConnect
        '
        Me.btnConnect.AccessibleDescription = Nothing
        Me.btnConnect.AccessibleName = Nothing
        resources.ApplyResources(Me.btnConnect, "btnConnect")
        Me.btnConnect.BackgroundImage = Nothing
        Me.btnConnect.Font = Nothing
        Me.btnConnect.Name = "btnConnect"
        '
        'btnDisconnect
        '
        Me.btnDisconnect.AccessibleDescription = Nothing
        Me.btnDisconnect.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDisconnect, "btnDisconnect")
        Me.btnDisconnect.BackgroundImage = Nothing
        Me.btnDisconnect.Font = Nothing
        Me.btnDisconnect.Name = "btnDisconnect"
        '
        'btnModem
        '
        Me.btnModem.AccessibleDescription = Nothing
        Me.btnModem.AccessibleName = Nothing
        resources.ApplyResources(Me.btnModem, "btnModem")
        Me.btnModem.BackgroundImage = Nothing
        Me.btnModem.Name = "btnModem"
        '
        'btnLocal
        '
        Me.btnLocal.AccessibleDescription = Nothing
        Me.btnLocal.AccessibleName = Nothing
        resources.ApplyResources(Me.btnLocal, "btnLocal")
        Me.btnLocal.BackgroundImage = Nothing
        Me.btnLocal.Name = "btnLocal"
        '
        'sbpComNo
        '
        resources.ApplyResources(Me.sbpComNo, "sbpComNo")
        Me.sbpComNo.Icon = Nothing
        '
        'sbpStatus
        '
        resources.ApplyResources(Me.sbpStatus, "sbpStatus")
        Me.sbpStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpStatus.Icon = Nothing
        '
        'sbpProgressBar
        '
        resources.ApplyResources(Me.sbpProgressBar, "sbpProgressBar")
        Me.sbpProgressBar.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpProgressBar.Icon = Nothing
        '
        'sbr
        '
        Me.sbr.AccessibleDescription = Nothing
        Me.sbr.AccessibleName = Nothing
        resources.ApplyResources(Me.sbr, "sbr")
        Me.sbr.BackgroundImage = Nothing
        Me.sbr.Font = Nothing
        Me.sbr.Name = "sbr"
        Me.sbr.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpComNo, Me.sbpStatus, Me.sbpProgressBar})
        Me.sbr.ShowPanels = True
        Me.sbr.SizingGrip = False
        '
        'tmrRS232
        '
        Me.tmrRS232.Interval = 500
        Me.tmrRS232.SynchronizingObject = Me
        '
        'grpChanges
        '
        Me.grpChanges.AccessibleDescription = Nothing
        Me.grpChanges.AccessibleName = Nothing
        resources.ApplyResources(Me.grpChanges, "grpChanges")
        Me.grpChanges.BackgroundImage = Nothing
        Me.grpChanges.Controls.Add(Me.btnTamam)
        Me.grpChanges.Controls.Add(Me.GroupBox6)
        Me.grpChanges.Controls.Add(Me.btnIptal)
        Me.grpChanges.Font = Nothing
        Me.grpChanges.Name = "grpChanges"
        Me.grpChanges.TabStop = False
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
        'GroupBox6
        '
        Me.GroupBox6.AccessibleDescription = Nothing
        Me.GroupBox6.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.BackgroundImage = Nothing
        Me.GroupBox6.Controls.Add(Me.txtTel)
        Me.GroupBox6.Controls.Add(Me.txtGSM3)
        Me.GroupBox6.Controls.Add(Me.txtGSM2)
        Me.GroupBox6.Controls.Add(Me.txtGSM1)
        Me.GroupBox6.Controls.Add(Me.chkGSM3)
        Me.GroupBox6.Controls.Add(Me.chkGSM2)
        Me.GroupBox6.Controls.Add(Me.chkGSM1)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.txtSiteID)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.txtDurum)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.chkPeryodik)
        Me.GroupBox6.Controls.Add(Me.txtSehir)
        Me.GroupBox6.Controls.Add(Me.txtAciklama)
        Me.GroupBox6.Controls.Add(Me.txtSantral)
        Me.GroupBox6.Controls.Add(Me.txtKurulus)
        Me.GroupBox6.Controls.Add(Me.txtModel)
        Me.GroupBox6.Controls.Add(Me.txtSeri)
        Me.GroupBox6.Controls.Add(Me.txtAlan)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Font = Nothing
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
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
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Font = Nothing
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Font = Nothing
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = Nothing
        Me.Label16.AccessibleName = Nothing
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Font = Nothing
        Me.Label16.Name = "Label16"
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
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Font = Nothing
        Me.Label13.Name = "Label13"
        '
        'txtDurum
        '
        Me.txtDurum.AccessibleDescription = Nothing
        Me.txtDurum.AccessibleName = Nothing
        resources.ApplyResources(Me.txtDurum, "txtDurum")
        Me.txtDurum.BackgroundImage = Nothing
        Me.txtDurum.Font = Nothing
        Me.txtDurum.Name = "txtDurum"
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Font = Nothing
        Me.Label12.Name = "Label12"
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
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Font = Nothing
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Font = Nothing
        Me.Label11.Name = "Label11"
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
        'tmrReceiveSendModem
        '
        Me.tmrReceiveSendModem.Interval = 1000
        '
        'tmrCallModems
        '
        Me.tmrCallModems.Interval = 1000
        '
        'tmrReceiveAlarmModem
        '
        Me.tmrReceiveAlarmModem.Interval = 1000
        '
        'tmrInternetModem
        '
        Me.tmrInternetModem.Enabled = True
        Me.tmrInternetModem.Interval = 1000
        '
        'MenuItem8
        '
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        Me.MenuItem8.Index = 0
        '
        'MenuItem6
        '
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        Me.MenuItem6.Index = 1
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem6})
        '
        'MenuItem36
        '
        resources.ApplyResources(Me.MenuItem36, "MenuItem36")
        Me.MenuItem36.Index = 0
        '
        'MenuItem37
        '
        resources.ApplyResources(Me.MenuItem37, "MenuItem37")
        Me.MenuItem37.Index = 1
        '
        'MenuItem38
        '
        resources.ApplyResources(Me.MenuItem38, "MenuItem38")
        Me.MenuItem38.Index = 2
        '
        'MenuItem35
        '
        resources.ApplyResources(Me.MenuItem35, "MenuItem35")
        Me.MenuItem35.Index = 1
        Me.MenuItem35.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem36, Me.MenuItem37, Me.MenuItem38})
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem35})
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmMain
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.btnParamSettings)
        Me.Controls.Add(Me.sbr)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.grpChanges)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnLoadSharing)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        CType(Me.tmrRecieveData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrDownloadSW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrLogXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpModem.ResumeLayout(False)
        Me.grpModem.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.sbpComNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrRS232, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpChanges.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
