' Sets up the main form before its controls are built: the thread culture is fixed first, a second
' running copy exits early, the client and server sockets are created, and a language flag read
' from the registry becomes the UI culture. InitializeComponent runs last, so the controls load
' their resources under that UI culture. Dispose releases the designer components and the tray
' icon before the base form.
Imports System
Imports Microsoft.Win32
Imports Irc.Networking
Imports System.Diagnostics
Imports System.Globalization
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
    Private WithEvents server As ServerSocket
    Public Sub New()
        'Yerel ayarların Uluslararası formatını oluşturuyoruz.
        Dim trCulture As CultureInfo = New CultureInfo("tr-TR", False)
        ' The writable clone keeps Turkish rules but with these overrides, so a short date prints
        ' as day/month/year and 2.5 prints as 2,5.
        Dim culture As CultureInfo = trCulture.Clone
        culture.DateTimeFormat.AMDesignator = "AM"
        culture.DateTimeFormat.PMDesignator = "PM"
        culture.NumberFormat.NumberDecimalSeparator = ","
        culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture = culture

        Dim processModule As ProcessModule = Process.GetCurrentProcess().MainModule
        Dim processName As String = System.IO.Path.GetFileNameWithoutExtension(processModule.ModuleName)
        ' The current process is counted too, so a length above 1 means another copy is running.
        ' Startup continues in that case only when saveOptions is True.
        If Process.GetProcessesByName(processName).Length > 1 And saveOptions <> True Then
            Application.Exit()
            End
        End If

        socket = New ClientSocket()
        server = New ServerSocket()

        Dim myKey As RegistryKey
        ' CreateSubKey opens the key, creating it if absent. A missing value reads as the default
        ' 0, which skips the branch.
        myKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
        If myKey.GetValue("l_tr", 0) Then
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("tr")
            reg_language = ""
        End If
        myKey.Close()
        Dim objKey As RegistryKey
        objKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
        ' The checks run in the order tr, en, de, so when several flags are set the last one wins:
        ' German over English over Turkish.
        If objKey.GetValue("l_en", 0) Then
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
            reg_language = "_en"
        End If
        objKey.Close()
        Dim myObjKey As RegistryKey
        myObjKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC")
        If myObjKey.GetValue("l_de", 0) Then
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("de")
            reg_language = "_de"
        End If
        myObjKey.Close()

        InitializeComponent()
    End Sub


    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            ' Mono's NotifyIcon(container) does not join the container; left to its finalizer, a shown
            ' tray icon keeps the exiting program spinning.
            NotifyIcon1.Dispose()
        End If
        ' The base Dispose runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the timer
    ''' <summary>
    ''' VB array bounds are inclusive, so each buffer holds 101 bytes (indexes 0 to 100).
    ''' </summary>
    Dim mesbuf(100) As Byte
    Dim obuf(100) As Byte
    Dim ayarlar As frmSettings = New frmSettings
    Dim receivedTextString As String = ""


End Class
