<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents ctlChart As AxminoTo.AxctlChart

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChart))
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.cmdExport = New System.Windows.Forms.Button
        Me.ctlChart = New AxminoTo.AxctlChart
        CType(Me.ctlChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        resources.ApplyResources(Me.dtpDate, "dtpDate")
        Me.dtpDate.CustomFormat = "dd.MM.yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Name = "dtpDate"
        resources.ApplyResources(Me.cmdExport, "cmdExport")
        Me.cmdExport.Name = "cmdExport"
        resources.ApplyResources(Me.ctlChart, "ctlChart")
        Me.ctlChart.Name = "ctlChart"
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ctlChart)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.dtpDate)
        Me.Name = "frmChart"
        CType(Me.ctlChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
