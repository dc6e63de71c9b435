Imports System.Drawing.Printing

''' <summary>
''' Prints plain text on a named printer.
''' </summary>
Public Class RawPrinterHelper
    ''' <summary>
    ''' Prints the lines of text in a fixed-width font, as many pages as they fill. Returns False
    ''' when the printer is unknown or the print fails.
    ''' </summary>
    Public Shared Function SendStringToPrinter(ByVal printerName As String, ByVal text As String) As Boolean
        Dim lines() As String = Split(Replace(text, vbCr, ""), vbLf)
        Dim lineIndex As Integer = 0
        Dim printFont As New Font("Courier New", 9)
        Dim format As New StringFormat
        Dim doc As New PrintDocument

        format.SetTabStops(0, New Single() {36})
        doc.PrinterSettings.PrinterName = printerName
        If Not doc.PrinterSettings.IsValid Then Return False
        AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                      ' Drawn in points from the margins (hundredths of an inch): in the default unit
                                      ' Mono puts text on a CUPS page 100/72 times too far from the corner.
                                      e.Graphics.PageUnit = GraphicsUnit.Point
                                      Dim y As Single = e.MarginBounds.Top * 0.72F
                                      Dim lineHeight As Single = printFont.GetHeight(e.Graphics)
                                      While lineIndex <= UBound(lines) AndAlso y + lineHeight <= e.MarginBounds.Bottom * 0.72F
                                          e.Graphics.DrawString(lines(lineIndex), printFont, Brushes.Black, e.MarginBounds.Left * 0.72F, y, format)
                                          y += lineHeight
                                          lineIndex += 1
                                      End While
                                      e.HasMorePages = lineIndex <= UBound(lines)
                                  End Sub
        Try
            doc.Print()
        Catch ex As Exception
            Return False
        Finally
            doc.Dispose()
        End Try
        Return True
    End Function
End Class
