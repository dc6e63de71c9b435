<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkSendInfInternet = New System.Windows.Forms.CheckBox
        Me.chkGSM = New System.Windows.Forms.CheckBox
        Me.cmbGSMport = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWebServer = New System.Windows.Forms.TextBox
        Me.lblWebServer = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCompanyId = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNetworkPassword = New System.Windows.Forms.TextBox
        Me.chkInternetUpdate = New System.Windows.Forms.CheckBox
        Me.txtMaxDataSize = New System.Windows.Forms.TextBox
        Me.lblMaxDataSize = New System.Windows.Forms.Label
        Me.cmbLanguages = New System.Windows.Forms.ComboBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.chkWakeUp = New System.Windows.Forms.CheckBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblSoundFile = New System.Windows.Forms.Label
        Me.chkAudibleWarning = New System.Windows.Forms.CheckBox
        Me.cmbComPort = New System.Windows.Forms.ComboBox
        Me.lblComPort = New System.Windows.Forms.Label
        Me.chkAutoAdjust = New System.Windows.Forms.CheckBox
        Me.lblUpdateTime = New System.Windows.Forms.Label
        Me.numUpdateTime = New System.Windows.Forms.NumericUpDown
        Me.chkNetworkEnable = New System.Windows.Forms.CheckBox
        Me.txtSoundFile = New System.Windows.Forms.TextBox
        Me.lblNetworkPassword = New System.Windows.Forms.Label
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.numUpdateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.chkSendInfInternet)
        Me.GroupBox1.Controls.Add(Me.chkGSM)
        Me.GroupBox1.Controls.Add(Me.cmbGSMport)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtWebServer)
        Me.GroupBox1.Controls.Add(Me.lblWebServer)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCompanyId)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNetworkPassword)
        Me.GroupBox1.Controls.Add(Me.chkInternetUpdate)
        Me.GroupBox1.Controls.Add(Me.txtMaxDataSize)
        Me.GroupBox1.Controls.Add(Me.lblMaxDataSize)
        Me.GroupBox1.Controls.Add(Me.cmbLanguages)
        Me.GroupBox1.Controls.Add(Me.lblLanguage)
        Me.GroupBox1.Controls.Add(Me.chkWakeUp)
        Me.GroupBox1.Controls.Add(Me.cmdBrowse)
        Me.GroupBox1.Controls.Add(Me.lblSoundFile)
        Me.GroupBox1.Controls.Add(Me.chkAudibleWarning)
        Me.GroupBox1.Controls.Add(Me.cmbComPort)
        Me.GroupBox1.Controls.Add(Me.lblComPort)
        Me.GroupBox1.Controls.Add(Me.chkAutoAdjust)
        Me.GroupBox1.Controls.Add(Me.lblUpdateTime)
        Me.GroupBox1.Controls.Add(Me.numUpdateTime)
        Me.GroupBox1.Controls.Add(Me.chkNetworkEnable)
        Me.GroupBox1.Controls.Add(Me.txtSoundFile)
        Me.GroupBox1.Controls.Add(Me.lblNetworkPassword)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkSendInfInternet
        '
        Me.chkSendInfInternet.AccessibleDescription = Nothing
        Me.chkSendInfInternet.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSendInfInternet, "chkSendInfInternet")
        Me.chkSendInfInternet.BackColor = System.Drawing.SystemColors.Control
        Me.chkSendInfInternet.BackgroundImage = Nothing
        Me.chkSendInfInternet.Font = Nothing
        Me.chkSendInfInternet.Name = "chkSendInfInternet"
        Me.chkSendInfInternet.UseVisualStyleBackColor = False
        '
        'chkGSM
        '
        Me.chkGSM.AccessibleDescription = Nothing
        Me.chkGSM.AccessibleName = Nothing
        resources.ApplyResources(Me.chkGSM, "chkGSM")
        Me.chkGSM.BackColor = System.Drawing.SystemColors.Control
        Me.chkGSM.BackgroundImage = Nothing
        Me.chkGSM.Font = Nothing
        Me.chkGSM.Name = "chkGSM"
        Me.chkGSM.UseVisualStyleBackColor = False
        '
        'cmbGSMport
        '
        Me.cmbGSMport.AccessibleDescription = Nothing
        Me.cmbGSMport.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbGSMport, "cmbGSMport")
        Me.cmbGSMport.BackgroundImage = Nothing
        Me.cmbGSMport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGSMport.Name = "cmbGSMport"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtWebServer
        '
        Me.txtWebServer.AccessibleDescription = Nothing
        Me.txtWebServer.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWebServer, "txtWebServer")
        Me.txtWebServer.BackgroundImage = Nothing
        Me.txtWebServer.Font = Nothing
        Me.txtWebServer.Name = "txtWebServer"
        '
        'lblWebServer
        '
        Me.lblWebServer.AccessibleDescription = Nothing
        Me.lblWebServer.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWebServer, "lblWebServer")
        Me.lblWebServer.Name = "lblWebServer"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtCompanyId
        '
        Me.txtCompanyId.AccessibleDescription = Nothing
        Me.txtCompanyId.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCompanyId, "txtCompanyId")
        Me.txtCompanyId.BackgroundImage = Nothing
        Me.txtCompanyId.Font = Nothing
        Me.txtCompanyId.Name = "txtCompanyId"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtNetworkPassword
        '
        Me.txtNetworkPassword.AccessibleDescription = Nothing
        Me.txtNetworkPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.txtNetworkPassword, "txtNetworkPassword")
        Me.txtNetworkPassword.BackgroundImage = Nothing
        Me.txtNetworkPassword.Font = Nothing
        Me.txtNetworkPassword.Name = "txtNetworkPassword"
        '
        'chkInternetUpdate
        '
        Me.chkInternetUpdate.AccessibleDescription = Nothing
        Me.chkInternetUpdate.AccessibleName = Nothing
        resources.ApplyResources(Me.chkInternetUpdate, "chkInternetUpdate")
        Me.chkInternetUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.chkInternetUpdate.BackgroundImage = Nothing
        Me.chkInternetUpdate.Name = "chkInternetUpdate"
        Me.chkInternetUpdate.UseVisualStyleBackColor = False
        '
        'txtMaxDataSize
        '
        Me.txtMaxDataSize.AccessibleDescription = Nothing
        Me.txtMaxDataSize.AccessibleName = Nothing
        resources.ApplyResources(Me.txtMaxDataSize, "txtMaxDataSize")
        Me.txtMaxDataSize.BackgroundImage = Nothing
        Me.txtMaxDataSize.Font = Nothing
        Me.txtMaxDataSize.Name = "txtMaxDataSize"
        '
        'lblMaxDataSize
        '
        Me.lblMaxDataSize.AccessibleDescription = Nothing
        Me.lblMaxDataSize.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMaxDataSize, "lblMaxDataSize")
        Me.lblMaxDataSize.Font = Nothing
        Me.lblMaxDataSize.Name = "lblMaxDataSize"
        '
        'cmbLanguages
        '
        Me.cmbLanguages.AccessibleDescription = Nothing
        Me.cmbLanguages.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbLanguages, "cmbLanguages")
        Me.cmbLanguages.BackgroundImage = Nothing
        Me.cmbLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguages.Name = "cmbLanguages"
        '
        'lblLanguage
        '
        Me.lblLanguage.AccessibleDescription = Nothing
        Me.lblLanguage.AccessibleName = Nothing
        resources.ApplyResources(Me.lblLanguage, "lblLanguage")
        Me.lblLanguage.Name = "lblLanguage"
        '
        'chkWakeUp
        '
        Me.chkWakeUp.AccessibleDescription = Nothing
        Me.chkWakeUp.AccessibleName = Nothing
        resources.ApplyResources(Me.chkWakeUp, "chkWakeUp")
        Me.chkWakeUp.BackColor = System.Drawing.SystemColors.Control
        Me.chkWakeUp.BackgroundImage = Nothing
        Me.chkWakeUp.Name = "chkWakeUp"
        Me.chkWakeUp.UseVisualStyleBackColor = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.AccessibleDescription = Nothing
        Me.cmdBrowse.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.BackgroundImage = Nothing
        Me.cmdBrowse.Name = "cmdBrowse"
        '
        'lblSoundFile
        '
        Me.lblSoundFile.AccessibleDescription = Nothing
        Me.lblSoundFile.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSoundFile, "lblSoundFile")
        Me.lblSoundFile.Name = "lblSoundFile"
        '
        'chkAudibleWarning
        '
        Me.chkAudibleWarning.AccessibleDescription = Nothing
        Me.chkAudibleWarning.AccessibleName = Nothing
        resources.ApplyResources(Me.chkAudibleWarning, "chkAudibleWarning")
        Me.chkAudibleWarning.BackgroundImage = Nothing
        Me.chkAudibleWarning.Checked = True
        Me.chkAudibleWarning.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAudibleWarning.Name = "chkAudibleWarning"
        '
        'cmbComPort
        '
        Me.cmbComPort.AccessibleDescription = Nothing
        Me.cmbComPort.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbComPort, "cmbComPort")
        Me.cmbComPort.BackgroundImage = Nothing
        Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComPort.Name = "cmbComPort"
        '
        'lblComPort
        '
        Me.lblComPort.AccessibleDescription = Nothing
        Me.lblComPort.AccessibleName = Nothing
        resources.ApplyResources(Me.lblComPort, "lblComPort")
        Me.lblComPort.Name = "lblComPort"
        '
        'chkAutoAdjust
        '
        Me.chkAutoAdjust.AccessibleDescription = Nothing
        Me.chkAutoAdjust.AccessibleName = Nothing
        resources.ApplyResources(Me.chkAutoAdjust, "chkAutoAdjust")
        Me.chkAutoAdjust.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoAdjust.BackgroundImage = Nothing
        Me.chkAutoAdjust.Name = "chkAutoAdjust"
        Me.chkAutoAdjust.UseVisualStyleBackColor = False
        '
        'lblUpdateTime
        '
        Me.lblUpdateTime.AccessibleDescription = Nothing
        Me.lblUpdateTime.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUpdateTime, "lblUpdateTime")
        Me.lblUpdateTime.Font = Nothing
        Me.lblUpdateTime.Name = "lblUpdateTime"
        '
        'numUpdateTime
        '
        Me.numUpdateTime.AccessibleDescription = Nothing
        Me.numUpdateTime.AccessibleName = Nothing
        resources.ApplyResources(Me.numUpdateTime, "numUpdateTime")
        Me.numUpdateTime.Font = Nothing
        Me.numUpdateTime.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.numUpdateTime.Name = "numUpdateTime"
        Me.numUpdateTime.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'chkNetworkEnable
        '
        Me.chkNetworkEnable.AccessibleDescription = Nothing
        Me.chkNetworkEnable.AccessibleName = Nothing
        resources.ApplyResources(Me.chkNetworkEnable, "chkNetworkEnable")
        Me.chkNetworkEnable.BackColor = System.Drawing.SystemColors.Control
        Me.chkNetworkEnable.BackgroundImage = Nothing
        Me.chkNetworkEnable.Name = "chkNetworkEnable"
        Me.chkNetworkEnable.UseVisualStyleBackColor = False
        '
        'txtSoundFile
        '
        Me.txtSoundFile.AccessibleDescription = Nothing
        Me.txtSoundFile.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSoundFile, "txtSoundFile")
        Me.txtSoundFile.BackgroundImage = Nothing
        Me.txtSoundFile.Name = "txtSoundFile"
        '
        'lblNetworkPassword
        '
        Me.lblNetworkPassword.AccessibleDescription = Nothing
        Me.lblNetworkPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.lblNetworkPassword, "lblNetworkPassword")
        Me.lblNetworkPassword.Name = "lblNetworkPassword"
        '
        'dlgOpen
        '
        resources.ApplyResources(Me.dlgOpen, "dlgOpen")
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleDescription = Nothing
        Me.cmdSave.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.BackgroundImage = Nothing
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.AccessibleDescription = Nothing
        Me.cmdClose.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.BackgroundImage = Nothing
        Me.cmdClose.Name = "cmdClose"
        '
        'frmSettings
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmSettings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numUpdateTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents chkAudibleWarning As System.Windows.Forms.CheckBox
    Friend WithEvents lblComPort As System.Windows.Forms.Label
    Friend WithEvents lblSoundFile As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkWakeUp As System.Windows.Forms.CheckBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguages As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaxDataSize As System.Windows.Forms.Label
    Friend WithEvents txtMaxDataSize As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoAdjust As System.Windows.Forms.CheckBox
    Friend WithEvents lblUpdateTime As System.Windows.Forms.Label
    Friend WithEvents numUpdateTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents chkNetworkEnable As System.Windows.Forms.CheckBox
    Friend WithEvents txtSoundFile As System.Windows.Forms.TextBox
    Friend WithEvents chkInternetUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetworkPassword As System.Windows.Forms.Label
    Friend WithEvents txtNetworkPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyId As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWebServer As System.Windows.Forms.TextBox
    Friend WithEvents lblWebServer As System.Windows.Forms.Label
    Friend WithEvents cmbGSMport As System.Windows.Forms.ComboBox
    Friend WithEvents chkGSM As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendInfInternet As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
