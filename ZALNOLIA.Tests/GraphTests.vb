Imports System.IO
Imports System.Globalization
Imports System.Threading

''' <summary>
''' frmGraph: the live values reach the graph on its own timer, and the three stored lists of table 1
''' are read into the graph (on load and by Button1) and written back by btnClose.
''' </summary>
Public Class GraphTests
    Public Sub New()
        ' J89Y01A.xml is opened by relative path, so the test output folder must be current.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    <Fact>
    Public Sub LiveValuesReachThePlottedSeries()
        ' Six different values, one per series, so a series filled from the wrong source fails.
        Dim live() As Double = {120.5, 130, 40, 60, 70, 55}
        ZALNOLIA.modFunctions.generatorKW = live(0)
        ZALNOLIA.modFunctions.KWRequest = live(1)
        ZALNOLIA.modFunctions.GOVControl = live(2)
        ZALNOLIA.modFunctions.generatorKVAr = live(3)
        ZALNOLIA.modFunctions.KVARRequest = live(4)
        ZALNOLIA.modFunctions.AVRControl = live(5)
        Dim form As New ZALNOLIA.frmGraph
        form.Show()
        ' The graph's private values array is read directly; the test treats column 99 as where a
        ' new sample lands and column 0 as still empty after one.
        Dim field = GetType(AxsolsaLio.AxctlGraph).GetField("values", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim values(,) As Double = field.GetValue(form.AxctlGraph1)
        ' Waits up to 3 s, pumping messages so the form's own timer can fire, and reads the field
        ' again each pass; 120.5 is nonzero, so the loop can end early.
        Dim until As Date = Now.AddSeconds(3)
        Do While values(0, 99) = 0 And Now < until
            Application.DoEvents()
            Thread.Sleep(20)
            values = field.GetValue(form.AxctlGraph1)
        Loop
        For s = 0 To 5
            Assert.Equal(live(s), values(s, 99))
            Assert.Equal(0.0, values(s, 0))
        Next
        form.Dispose()
    End Sub

    <Fact>
    Public Sub StoredListsAreReadAndWrittenBackUnchanged()
        ' A copy is restored in Finally, since the test rewrites the file.
        File.Copy("J89Y01A.xml", "J89Y01A.xml.bak", True)
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Dim form As New ZALNOLIA.frmGraph
            form.Show()
            Dim ds As New System.Data.DataSet
            ds.ReadXml("J89Y01A.xml")
            ' Decimals, a negative value and mixed flags, written with points.
            ds.Tables(1).Rows(0)("dualmaxvalues") = "250.5,300,100,400,450,80"
            ds.Tables(1).Rows(0)("dualminvalues") = "-10.25,0,5,0,0,1.5"
            ds.Tables(1).Rows(0)("dualshowvalues") = "True,False,True,False,False,True"
            ds.WriteXml("J89Y01A.xml")
            Dim stored As String = File.ReadAllText("J89Y01A.xml")
            ' The program's culture writes decimal commas; the lists must keep points.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
            ' Button1 reads the lists under tr-TR, so they must parse without the current culture.
            form.Button1.PerformClick()
            Assert.Equal(New Double() {250.5, 300, 100, 400, 450, 80}, CType(form.AxctlGraph1.giveMeValues(0), Double()))
            Assert.Equal(New Double() {-10.25, 0, 5, 0, 0, 1.5}, CType(form.AxctlGraph1.giveMeValues(1), Double()))
            Assert.Equal(New Boolean() {True, False, True, False, False, True}, CType(form.AxctlGraph1.giveMeValues(2), Boolean()))
            ' btnClose writes the lists back, and the file text must match what was stored.
            form.btnClose.PerformClick()
            Assert.Equal(stored, File.ReadAllText("J89Y01A.xml"))
            form.Dispose()
        Finally
            ' The culture is put back because later tests run on this thread.
            Thread.CurrentThread.CurrentCulture = culture
            File.Copy("J89Y01A.xml.bak", "J89Y01A.xml", True)
            File.Delete("J89Y01A.xml.bak")
        End Try
    End Sub
End Class
