<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInternetServer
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbServerList As System.Windows.Forms.ListBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInternetServer))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbServerList = New System.Windows.Forms.ListBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = resources.GetString("GroupBox1.AccessibleDescription")
        Me.GroupBox1.AccessibleName = resources.GetString("GroupBox1.AccessibleName")
        Me.GroupBox1.Anchor = CType(resources.GetObject("GroupBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.Controls.Add(Me.cmbServerList)
        Me.GroupBox1.Controls.Add(Me.btnConnect)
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
        'cmbServerList
        '
        Me.cmbServerList.AccessibleDescription = resources.GetString("cmbServerList.AccessibleDescription")
        Me.cmbServerList.AccessibleName = resources.GetString("cmbServerList.AccessibleName")
        Me.cmbServerList.Anchor = CType(resources.GetObject("cmbServerList.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmbServerList.BackgroundImage = CType(resources.GetObject("cmbServerList.BackgroundImage"), System.Drawing.Image)
        Me.cmbServerList.ColumnWidth = CType(resources.GetObject("cmbServerList.ColumnWidth"), Integer)
        Me.cmbServerList.Dock = CType(resources.GetObject("cmbServerList.Dock"), System.Windows.Forms.DockStyle)
        Me.cmbServerList.Enabled = CType(resources.GetObject("cmbServerList.Enabled"), Boolean)
        Me.cmbServerList.Font = CType(resources.GetObject("cmbServerList.Font"), System.Drawing.Font)
        Me.cmbServerList.HorizontalExtent = CType(resources.GetObject("cmbServerList.HorizontalExtent"), Integer)
        Me.cmbServerList.HorizontalScrollbar = CType(resources.GetObject("cmbServerList.HorizontalScrollbar"), Boolean)
        Me.cmbServerList.ImeMode = CType(resources.GetObject("cmbServerList.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmbServerList.IntegralHeight = CType(resources.GetObject("cmbServerList.IntegralHeight"), Boolean)
        Me.cmbServerList.ItemHeight = CType(resources.GetObject("cmbServerList.ItemHeight"), Integer)
        Me.cmbServerList.Location = CType(resources.GetObject("cmbServerList.Location"), System.Drawing.Point)
        Me.cmbServerList.Name = "cmbServerList"
        Me.cmbServerList.RightToLeft = CType(resources.GetObject("cmbServerList.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbServerList.ScrollAlwaysVisible = CType(resources.GetObject("cmbServerList.ScrollAlwaysVisible"), Boolean)
        Me.cmbServerList.Size = CType(resources.GetObject("cmbServerList.Size"), System.Drawing.Size)
        Me.cmbServerList.TabIndex = CType(resources.GetObject("cmbServerList.TabIndex"), Integer)
        Me.cmbServerList.Visible = CType(resources.GetObject("cmbServerList.Visible"), Boolean)
        '
        'btnConnect
        '
        Me.btnConnect.AccessibleDescription = resources.GetString("btnConnect.AccessibleDescription")
        Me.btnConnect.AccessibleName = resources.GetString("btnConnect.AccessibleName")
        Me.btnConnect.Anchor = CType(resources.GetObject("btnConnect.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnConnect.BackgroundImage = CType(resources.GetObject("btnConnect.BackgroundImage"), System.Drawing.Image)
        Me.btnConnect.Dock = CType(resources.GetObject("btnConnect.Dock"), System.Windows.Forms.DockStyle)
        Me.btnConnect.Enabled = CType(resources.GetObject("btnConnect.Enabled"), Boolean)
        Me.btnConnect.FlatStyle = CType(resources.GetObject("btnConnect.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnConnect.Font = CType(resources.GetObject("btnConnect.Font"), System.Drawing.Font)
        Me.btnConnect.Image = CType(resources.GetObject("btnConnect.Image"), System.Drawing.Image)
        Me.btnConnect.ImageAlign = CType(resources.GetObject("btnConnect.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnConnect.ImageIndex = CType(resources.GetObject("btnConnect.ImageIndex"), Integer)
        Me.btnConnect.ImeMode = CType(resources.GetObject("btnConnect.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnConnect.Location = CType(resources.GetObject("btnConnect.Location"), System.Drawing.Point)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.RightToLeft = CType(resources.GetObject("btnConnect.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnConnect.Size = CType(resources.GetObject("btnConnect.Size"), System.Drawing.Size)
        Me.btnConnect.TabIndex = CType(resources.GetObject("btnConnect.TabIndex"), Integer)
        Me.btnConnect.Text = resources.GetString("btnConnect.Text")
        Me.btnConnect.TextAlign = CType(resources.GetObject("btnConnect.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnConnect.Visible = CType(resources.GetObject("btnConnect.Visible"), Boolean)
        '
        'frmInternetServer
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.GroupBox1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmInternetServer"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
