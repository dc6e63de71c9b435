' Declares one part of a Windows Forms dialog class: an OK and a Cancel button, a group box, a
' large set of radio buttons and a few working fields, plus construction and disposal. The
' constructor calls the base Form constructor and then InitializeComponent, and Dispose releases
' the components container before handing off to the base Form.
Partial Public Class frmReportSelect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without New, so it stays Nothing until other code assigns it. Scripting.Dictionary
    ''' is the COM Scripting Runtime dictionary, not a .NET generic collection.
    ''' </summary>
    Private gaugeNames As Scripting.Dictionary
    ''' <summary>
    ''' Holds any control, whereas ctl2 below is typed RadioButton and can only hold a radio button.
    ''' Neither is assigned in this part of the class.
    ''' </summary>
    Private ctl As Control
    Private ctl2 As RadioButton
    ''' <summary>
    ''' This is the container that Dispose releases. It may be Nothing, which is why Dispose checks
    ''' it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets this class handle the control's events through Handles clauses. Assigning a
    ''' new object to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWT As System.Windows.Forms.RadioButton
    Friend WithEvents chkOP As System.Windows.Forms.RadioButton
    Friend WithEvents chkFL As System.Windows.Forms.RadioButton
    Friend WithEvents chkAV As System.Windows.Forms.RadioButton
    Friend WithEvents chkSPA As System.Windows.Forms.RadioButton
    Friend WithEvents chkVH As System.Windows.Forms.RadioButton
    Friend WithEvents chkOT As System.Windows.Forms.RadioButton
    Friend WithEvents chkMP As System.Windows.Forms.RadioButton
    Friend WithEvents chkGCPU As System.Windows.Forms.RadioButton
    Friend WithEvents chkGCPV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGCPW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVARPW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVARPV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVARPU As System.Windows.Forms.RadioButton
    Friend WithEvents chkGVPUV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGVPVW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGVPWU As System.Windows.Forms.RadioButton
    Friend WithEvents chkGF As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVAPV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVAPW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVAPU As System.Windows.Forms.RadioButton
    Friend WithEvents chkGTKVA As System.Windows.Forms.RadioButton
    Friend WithEvents chkGTKVAR As System.Windows.Forms.RadioButton
    Friend WithEvents chkGTKW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVA As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKVAR As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGVPU As System.Windows.Forms.RadioButton
    Friend WithEvents chkGVPV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGVPW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKWPU As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKWPW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGKWPV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGCPPV As System.Windows.Forms.RadioButton
    Friend WithEvents chkGCPPW As System.Windows.Forms.RadioButton
    Friend WithEvents chkGCPPU As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWKVARPT As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWKVARPS As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWKVARPR As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWCPPS As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWCPPT As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWCPPR As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWCPR As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWCPS As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWCPT As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWKVAPS As System.Windows.Forms.RadioButton
    Friend WithEvents chkNWKVAPT As System.Windows.Forms.RadioButton

    Public Sub New()
        ' Runs the Form constructor first, so the base form is set up before InitializeComponent
        ' is called.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes True here. On the finalizer path other managed
        ' objects may already be finalized, so they are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This call is made whether disposing is True or False, so the base Form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
