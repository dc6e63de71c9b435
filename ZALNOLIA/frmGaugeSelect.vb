' Designer half of a selection form that declares one grid of check boxes, split across two group
' boxes, plus form-level working fields shared by the rest of the class. The constructor runs the
' base Form constructor and then InitializeComponent, which builds and places every declared
' control. Dispose releases the designer's component container before the base form tears down its
' own handle and child controls. The two Scripting.Dictionary fields and the ctl and ctl2
' references start out as Nothing and are only filled by code elsewhere in the class.
Partial Public Class frmGaugeSelect
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The check box fields are Nothing until InitializeComponent returns, so any setup that reads
    ''' them must come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes True, and only then is it valid to dispose other
        ' managed objects such as the container.
        If disposing Then
            ' The container can be Nothing when the designer never needed to create one, hence the
            ' check.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's window handle and child controls are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNWVPR As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWVPS As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWVPT As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWVPRS As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWVPST As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWVPTR As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWCPR As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWCPS As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWCPT As System.Windows.Forms.CheckBox
    Friend WithEvents chkNWF As System.Windows.Forms.CheckBox
    Friend WithEvents chkGVPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGVPV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGVPW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGVPUV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGVPVW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGVPWU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCPV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCPW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGF As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKWPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKWPW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKWPV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKVAPV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKVAPW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKVAPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKVARPW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKVARPV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGKVARPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCPPV As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCPPW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGCPPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkGTKVA As System.Windows.Forms.CheckBox
    Friend WithEvents chkGTKVAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkGTKW As System.Windows.Forms.CheckBox
    Friend WithEvents chkGTCP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSPA As System.Windows.Forms.CheckBox
    Friend WithEvents chkVH As System.Windows.Forms.CheckBox
    Friend WithEvents chkAV As System.Windows.Forms.CheckBox
    Friend WithEvents chkMP As System.Windows.Forms.CheckBox
    Friend WithEvents chkWT As System.Windows.Forms.CheckBox
    Friend WithEvents chkOP As System.Windows.Forms.CheckBox
#End Region

    ''' <summary>
    ''' Kept at form level rather than as locals, so a value left here by one method is still
    ''' visible to the next call.
    ''' </summary>
    Private ctl As Control
    Private ctl2 As CheckBox
    ''' <summary>
    ''' These are COM dictionaries from the Scripting runtime and compare keys case-sensitively
    ''' unless CompareMode is changed before any key is added.
    ''' </summary>
    Private chkNames, gaugeNames As Scripting.Dictionary

End Class
