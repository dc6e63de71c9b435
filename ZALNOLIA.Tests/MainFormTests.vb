Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.Win32
Imports ZALNOLIA.modFunctions

''' <summary>
''' The program runs from its output folder, where the build puts J89Y01A.xml; the tests run from
''' theirs, which the build fills the same way.
''' </summary>
Public Class MainFormTests
    Public Sub New()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    <Fact>
    Public Sub MainFormLoadsItsSettingsFromJ89Y01A()
        Dim form As New ZALNOLIA.frmMain
        form.Show()
        Application.DoEvents()
        Assert.Equal(1, ZALNOLIA.modFunctions.serialport)
        Assert.Equal("COM1", ZALNOLIA.modFunctions.tempItemDataPort.Name)
        Assert.Equal(1000000, ZALNOLIA.modFunctions.maxDataSize)
        Assert.StartsWith("ZALNOLIA v.", form.Text)
        form.Dispose()
    End Sub

    ''' <summary>
    ''' What the start changes in J89Y01A.xml is kept there: the language of the registry's flags and the newer version
    ''' the registry names (s_ver).
    ''' </summary>
    <Fact>
    Public Sub StartWritesTheRegistryLanguageAndVersionToJ89Y01A()
        File.Copy("J89Y01A.xml", "J89Y01A.bak", True)
        ' Mono drops every open handle of a key when one of them closes, so each step opens the key anew.
        Dim reg = Function() Registry.LocalMachine.CreateSubKey("SOFTWARE\\NORBETEC"), kept = reg().GetValue("s_ver")
        reg().SetValue("s_ver", "9.5")
        Try
            Dim language As String
            Using form As New ZALNOLIA.frmMain
                language = If(reg_language = "", "tr", reg_language.Substring(1))
                Dim xml As XDocument = XDocument.Load("J89Y01A.xml")
                xml.Root.Element("parameters").Element("language").Value = If(language = "en", "de", "en")
                xml.Save("J89Y01A.xml")
                form.Show()
                Application.DoEvents()
            End Using
            Dim parameters As XElement = XDocument.Load("J89Y01A.xml").Root.Element("parameters")
            Assert.Equal(language, parameters.Element("language").Value)
            Assert.Equal("9.5", parameters.Element("version").Value)
        Finally
            If kept Is Nothing Then reg().DeleteValue("s_ver", False) Else reg().SetValue("s_ver", kept)
            reg().Flush()
            File.Copy("J89Y01A.bak", "J89Y01A.xml", True)
        End Try
    End Sub

    ''' <summary>Without its reports folder the start makes it and goes on to its other steps (the gauge names).</summary>
    <Fact>
    Public Sub StartMakesTheMissingReportsFolder()
        If Directory.Exists("reports") Then Directory.Delete("reports", True)
        Using form As New ZALNOLIA.frmMain
            form.Show()
            Application.DoEvents()
            Assert.True(File.Exists("reports/report.txt"))
            Assert.NotEqual(0, gaugeNames.Count)
        End Using
    End Sub
End Class
