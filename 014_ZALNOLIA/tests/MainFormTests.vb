Imports System.IO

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
End Class
