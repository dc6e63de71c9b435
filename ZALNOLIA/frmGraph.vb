''' <summary>
''' Plots six live values as scrolling 100-sample traces on AxctlGraph1. On load it sets defaults
''' (range 0 to 100, every trace hidden), switches the labels to Turkish when language is "tr", then
''' lets the settings XML override scales and show flags before the control applies its options.
''' Each tmrDual tick moves the current readings into chartArray, which is shared by load and the
''' timer, and replots the whole array. btnClose writes the control's current scales and flags back
''' to the same file; closing the form any other way only stops the timer.
''' </summary>
Public Class frmGraph
    ''' <summary>
    ''' One row per trace with 100 columns of history, where column 99 is the newest sample; rows
    ''' are 0 generator KW, 1 KW request, 2 GOV, 3 generator KVAr, 4 KVAr request, 5 AVR, the same
    ''' order as the comma fields in the settings file.
    ''' </summary>
    Private chartArray(,) As Double

    Private Sub frmGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AxctlGraph1.KWMax = 100.0#
        AxctlGraph1.KVARMax = 100.0#
        AxctlGraph1.GOVMax = 100.0#
        AxctlGraph1.AVRMax = 100.0#
        AxctlGraph1.TargetKWRequestMax = 100.0#
        AxctlGraph1.TargetKVARRequestMax = 100.0#

        AxctlGraph1.KWMin = 0.0#
        AxctlGraph1.KVARMin = 0.0#
        AxctlGraph1.GOVMin = 0.0#
        AxctlGraph1.AVRMin = 0.0#
        AxctlGraph1.TargetKWRequestMin = 0.0#
        AxctlGraph1.TargetKVARRequestMin = 0.0#

        AxctlGraph1.plotKW = False
        AxctlGraph1.plotKVAR = False
        AxctlGraph1.plotGOV = False
        AxctlGraph1.plotAVR = False
        AxctlGraph1.plotTargetKWRequest = False
        AxctlGraph1.plotTargetKVARRequest = False

        If language = "tr" Then
            AxctlGraph1.KWStr = "Jenerator KW"
            AxctlGraph1.KVARStr = "Jenerator KVAr"
            AxctlGraph1.GOVStr = "GOV Kontrolü"
            AxctlGraph1.AVRStr = "AVR Kontrolü"
            AxctlGraph1.TargetKWRequestStr = "Istenilen KW"
            AxctlGraph1.TargetKVARRequestStr = "Istenilen KVAr"
        End If

        ' Runs after the defaults so that file values replace them, and before setOptions so the
        ' control draws with them.
        Me.getProgramParameters()

        ' The array is still unallocated here, so Preserve has nothing to keep and every cell is
        ' set to zero below.
        ReDim Preserve chartArray(5, 99)

        Dim i, j As Integer

        For i = 0 To 5
            For j = 0 To 99
                chartArray(i, j) = 0
            Next
        Next

        AxctlGraph1.plotValues(chartArray)
        AxctlGraph1.setOptions()
        AxctlGraph1.drawGuideLines()
    End Sub

    ''' <summary>
    ''' Drops the oldest sample in column 0 and appends value in the last column of row index, e.g.
    ''' row 1,2,…,100 with value 7 becomes 2,…,100,7. The loop runs upward because each cell reads i
    ''' + 1 before that cell is overwritten.
    ''' </summary>
    Private Sub shiftArray(ByVal value As Double, ByVal index As Integer)
        Dim i As Integer
        For i = 0 To UBound(chartArray, 2)
            If i = UBound(chartArray, 2) Then
                chartArray(index, i) = value
            Else
                chartArray(index, i) = chartArray(index, i + 1)
            End If
        Next
    End Sub

    Private Sub tmrDual_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDual.Tick
        Me.shiftArray(generatorKW, 0)
        Me.shiftArray(KWRequest, 1)
        Me.shiftArray(GOVControl, 2)
        Me.shiftArray(generatorKVAr, 3)
        Me.shiftArray(KVARRequest, 4)
        Me.shiftArray(AVRControl, 5)

        AxctlGraph1.plotValues(chartArray)
    End Sub

    ''' <summary>
    ''' Stops further ticks so nothing is shifted or plotted while the form closes; no settings are
    ''' saved here.
    ''' </summary>
    Private Sub frmGraph_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.tmrDual.Enabled = False
    End Sub

    Private Sub getProgramParameters()
        Dim ds As New DataSet
        Dim dr() As DataRow

        If System.IO.File.Exists("J89Y01A.xml") Then
            ds.ReadXml("J89Y01A.xml")

            ' Selects every row of the second table; each row is applied in turn, so with several
            ' rows the last non-empty field wins.
            dr = ds.Tables(1).Select("1=1")

            If dr.Length >= 1 Then
                For Each row As DataRow In dr

                    Dim parameter, outputs() As String

                    'maxvalues
                    parameter = CStr(row("dualmaxvalues"))
                    If parameter <> "" Then
                        ' Val takes the leading number of each field and gives 0 for text it
                        ' cannot read, e.g. "75.5" gives 75.5 and "abc" gives 0.
                        outputs = Split(parameter, ",")
                        AxctlGraph1.KWMax = Val(outputs(0))
                        AxctlGraph1.TargetKWRequestMax = Val(outputs(1))
                        AxctlGraph1.GOVMax = Val(outputs(2))
                        AxctlGraph1.KVARMax = Val(outputs(3))
                        AxctlGraph1.TargetKVARRequestMax = Val(outputs(4))
                        AxctlGraph1.AVRMax = Val(outputs(5))
                    End If

                    'minvalues
                    parameter = CStr(row("dualminvalues"))
                    If parameter <> "" Then
                        outputs = Split(parameter, ",")
                        AxctlGraph1.KWMin = Val(outputs(0))
                        AxctlGraph1.TargetKWRequestMin = Val(outputs(1))
                        AxctlGraph1.GOVMin = Val(outputs(2))
                        AxctlGraph1.KVARMin = Val(outputs(3))
                        AxctlGraph1.TargetKVARRequestMin = Val(outputs(4))
                        AxctlGraph1.AVRMin = Val(outputs(5))
                    End If

                    'showvalues
                    parameter = CStr(row("dualshowvalues"))
                    If parameter <> "" Then
                        outputs = Split(parameter, ",")
                        ' Each field is converted implicitly to Boolean, matching the
                        ' "True"/"False" text that updateProgramParameters writes.
                        AxctlGraph1.plotKW = outputs(0)
                        AxctlGraph1.plotTargetKWRequest = outputs(1)
                        AxctlGraph1.plotGOV = outputs(2)
                        AxctlGraph1.plotKVAR = outputs(3)
                        AxctlGraph1.plotTargetKVARRequest = outputs(4)
                        AxctlGraph1.plotAVR = outputs(5)
                    End If
                Next
            End If
            ds.Clear()
            ds = Nothing
        End If
    End Sub
    Private Sub updateProgramParameters()
        Dim ds As New DataSet
        Dim dr() As DataRow

        If System.IO.File.Exists("J89Y01A.xml") Then
            ds.ReadXml("J89Y01A.xml")

            dr = ds.Tables(1).Select("1=1")

            If dr.Length >= 1 Then

                For Each row As DataRow In dr

                    Dim parameter As String

                    Dim i As Integer

                    'maxvalues
                    parameter = ""
                    Dim scaleValues As Double()
                    ' Index 0 returns the maximum scales, 1 the minimums and 2 the show flags. The
                    ' values are joined with commas in invariant culture so the decimal point is
                    ' always ".", which Val reads back correctly, e.g. 100 and 50.5 become
                    ' "100,50.5".
                    scaleValues = AxctlGraph1.giveMeValues(0)
                    For i = 0 To UBound(scaleValues)
                        If i > 0 Then
                            parameter = parameter & "," & scaleValues(i).ToString(Globalization.CultureInfo.InvariantCulture)
                        Else
                            parameter = scaleValues(i).ToString(Globalization.CultureInfo.InvariantCulture)
                        End If
                    Next
                    row("dualmaxvalues") = parameter

                    'minvalues
                    parameter = ""
                    scaleValues = AxctlGraph1.giveMeValues(1)
                    For i = 0 To UBound(scaleValues)
                        If i > 0 Then
                            parameter = parameter & "," & scaleValues(i).ToString(Globalization.CultureInfo.InvariantCulture)
                        Else
                            parameter = scaleValues(i).ToString(Globalization.CultureInfo.InvariantCulture)
                        End If
                    Next
                    row("dualminvalues") = parameter

                    'showvalues
                    parameter = ""
                    Dim showFlags As Boolean()
                    showFlags = AxctlGraph1.giveMeValues(2)
                    For i = 0 To UBound(showFlags)
                        If i > 0 Then
                            parameter = parameter & "," & CStr(showFlags(i))
                        Else
                            parameter = CStr(showFlags(i))
                        End If
                    Next
                    row("dualshowvalues") = parameter
                Next
                ' The file is written only when the table has at least one row; if the file is
                ' missing, nothing is saved.
                ds.AcceptChanges()
                ds.WriteXml("J89Y01A.xml")
            End If
            ds.Clear()
            ds = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reads the scales and show flags from the settings file again and applies them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Values in the file replace any scale or flag changes made in the control and not yet
        ' saved by btnClose.
        Me.getProgramParameters()
        AxctlGraph1.setOptions()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Settings are saved before Close, and Close raises Closing, which then disables the
        ' timer.
        Me.updateProgramParameters()
        Me.Close()
    End Sub
End Class
