' Declares the state held by the main form: fixed-size input and output byte buffers, each tracked
' by a read position and a write position, single-byte fields for message parsing with a checksum
' accumulator, counters and flags for timeouts, modem calls and downloads, and the log, XML and
' printing objects. The serial port, socket and timer fields are declared WithEvents, so handler
' methods on this class can attach to their events with Handles clauses. The remaining WithEvents
' fields hold the form's buttons, group boxes, menus, status bar panels and dialogs. Beyond the
' three constants, no field is given a value here.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 8191 is 2^13 − 1, so an array dimensioned with it as its upper bound holds 8192 bytes,
    ''' indices 0 to 8191.
    ''' </summary>
    Const BUFSIZ As Integer = 8191         'Her bir buffer'ın uzunluğu
    Const SOM As Byte = &HAA
    Const LOG_FILE As String = "J89W01.LOG"
    Dim DATA_NAME As String

    Dim timeOutControl As Integer  '10 saniye içinde bir cevap gön.yolla.bulunmadığını 
    'gosteren degisken,BU YUZDEN ZAMAN ATMA İşLEMiNi BU FORMDA YAPIYORUM.
    Dim inrpt As Integer        'input buffer'taki 1st data pos.
    Dim inwpt As Integer       'input buffer'taki last data pos.
    ''' <summary>
    ''' Declared without bounds, so this array stays Nothing until it is sized with ReDim or
    ''' assigned, and indexing it before that throws NullReferenceException; the same holds for
    ''' inbuf.
    ''' </summary>
    Dim outbuf() As Byte       'output buffer
    Dim inbuf() As Byte        'input buffer
    Dim outrpt As Integer       'output buffer'taki 1st data pos.
    Dim outwpt As Integer       'output buffer'taki last data pos.
    Dim cs As Integer       'check sum accumulator
    Public partNo As Integer       'Part to be downloaded.
    Dim state As Byte          'message parsing status variable
    ''' <summary>
    ''' These parsing fields are Bytes and hold only 0 to 255, so with VB's default overflow
    ''' checking, storing a larger value raises OverflowException. Inside this class the name len
    ''' binds to this field, which hides the VB Len function unless that function is called by its
    ''' qualified name.
    ''' </summary>
    Dim len As Byte
    Dim dest As Byte
    Dim src As Byte
    Dim code As Byte
    Dim ptr As Byte
    Dim startPart As Integer
    Dim endPart As Integer
    Public downloadSta As Integer
    ''' <summary>
    ''' In VB.NET one As clause applies to every name listed before it, so both fields are Integer;
    ''' the same holds for failCnt and totalFail, for the four String fields and for the four Button
    ''' fields further down.
    ''' </summary>
    Dim startTim, refTim As Integer
    Dim failCnt, totalFail As Integer
    Dim display As Boolean
    Dim receivedByte As Byte
    Dim message_sent As Boolean

    ''' <summary>
    ''' When a StreamWriter is built on a FileStream, closing the writer flushes its buffer and
    ''' closes the stream as well; closing only the FileStream first can drop text still buffered in
    ''' the writer.
    ''' </summary>
    Dim fsLog As FileStream
    Dim sLog As StreamWriter
    Dim fsXML As XmlDocument
    Dim obufStarted As Boolean
    Dim obufEnded As Boolean
    Dim obufCounter As Integer
    Dim parameterStep As Integer
    Dim downloadingSoftware As Boolean
    Dim data_to_transfer As String
    Dim firmWareDownloadEdiyor As Boolean
    ''' <summary>
    ''' Because the field is declared WithEvents, assigning a new ClientSocket to it detaches any
    ''' Handles-bound handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Private WithEvents socket As Irc.Networking.ClientSocket
    ''' <summary>
    ''' Holds the firmware image read for download.
    ''' </summary>
    Dim firmwareImage As Byte()
    Dim timeOutAlarm As Integer
    Dim ringsayac As Integer
    Public saveFileName As String
    Public sayac As Integer
    Dim secilen As Integer
    Dim modemTimeout As Integer
    Dim modemSayaciMantiksal As Boolean
    Dim modemNoCarrier As Boolean
    Dim modemSayaci As Integer
    Dim peryodikCount As Integer
    Dim peryodikCountMax As Integer
    Dim callModemsTimeOut As Integer
    Dim telModem, alanModem, sehirModem, status As String
    Dim tmrCallModPaused As Boolean
    Dim tmrCallModemShouldCont As Boolean
    Dim cokluAramaSayisi As Boolean
    ''' <summary>
    ''' SerialPort raises DataReceived and ErrorReceived on a secondary thread, so a handler that
    ''' touches form controls must marshal the call to the UI thread, for example with Invoke.
    ''' </summary>
    Friend WithEvents SerialPortOne As System.IO.Ports.SerialPort
    Dim o As StreamReader

    Friend WithEvents btnModem As RadioButton
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents grpModem As GroupBox
    Friend WithEvents btnCall As Button
    Friend WithEvents btnChange As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtMainTel As TextBox
    Friend WithEvents txtMainAlan As TextBox
    Friend WithEvents txtMerkez As TextBox
    Private m_SortingColumn As ColumnHeader
    Dim receiveModemTimeOut As Integer
    Dim receiveColorAlarm As Integer
    Private m_SortingGelen As ColumnHeader
    Dim ringDetected As Boolean


    Friend WithEvents GSM3Ara As ColumnHeader
    Friend WithEvents txtGSM1 As TextBoxValidate.TextBoxValidator
    Friend WithEvents txtGSM3 As TextBoxValidate.TextBoxValidator
    Friend WithEvents txtGSM2 As TextBoxValidate.TextBoxValidator
    Friend WithEvents txtTel As TextBoxValidate.TextBoxValidator
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick runs on the UI thread and may update controls
    ''' directly, unlike the System.Timers.Timer fields.
    ''' </summary>
    Friend WithEvents tmrInternetModem As System.Windows.Forms.Timer
    Dim internetRutini As Integer
    Dim callModemsRutini As Integer
    Dim tmrInternetTimeOut As Integer

    Friend WithEvents PrintDocument1 As PrintDocument
    Private fileToPrint As System.IO.StreamReader
    Private printFont As System.Drawing.Font
    Private storedPageSettings As Drawing.Printing.PageSettings
    Friend WithEvents MainMenu1 As MainMenu
    Friend WithEvents MenuItem2 As MenuItem
    Friend WithEvents MenuItem8 As MenuItem
    Friend WithEvents MenuItem6 As MenuItem
    Friend WithEvents MenuItem35 As MenuItem
    Friend WithEvents MenuItem36 As MenuItem
    Friend WithEvents MenuItem37 As MenuItem
    Friend WithEvents MenuItem38 As MenuItem
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents btnDailyCall As Button
    Friend WithEvents cmbDakika As ComboBox
    Friend WithEvents btnDailyStop As Button
    Friend WithEvents cmbSaat As ComboBox
    Friend WithEvents btnKaydet As Button
    Friend WithEvents chkMainPeryodik As CheckBox

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Elapsed on a System.Timers.Timer runs on a thread-pool thread unless SynchronizingObject is
    ''' set to a control, and an Elapsed call can overlap the previous one when the handler takes
    ''' longer than the interval.
    ''' </summary>
    Friend WithEvents tmrRecieveData As System.Timers.Timer
    Friend WithEvents btnParamSettings As System.Windows.Forms.Button
    Friend WithEvents tmrDownloadSW As System.Timers.Timer

    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon

    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tmrLogXML As System.Timers.Timer

    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnProgramSettings As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btGaugePositioning As System.Windows.Forms.Button
    Friend WithEvents btnGaugeSelection As System.Windows.Forms.Button
    Friend WithEvents btnGaugeConfig As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnLocal As System.Windows.Forms.RadioButton
    Friend WithEvents sbpComNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpProgressBar As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbr As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents btnStartSoftware As System.Windows.Forms.Button
    Friend WithEvents cmdReset, cmdExecute, cmdDownloadMode, cmdDownload As System.Windows.Forms.Button
    Friend WithEvents DotNetMenuProvider1 As DotNetWidgets.DotNetMenuProvider
    Friend WithEvents btnLoadSharing As System.Windows.Forms.Button
    ''' <summary>
    ''' Like the other System.Timers.Timer fields, this timer raises Elapsed off the UI thread
    ''' unless SynchronizingObject is set.
    ''' </summary>
    Friend WithEvents tmrRS232 As System.Timers.Timer
End Class
