Imports System.Drawing.Printing

''' <summary>
''' Prints plain text on a named printer.
''' </summary>
Public Class RawPrinterHelper
    Public Shared Function SendStringToPrinter(ByVal printerName As String, ByVal text As String) As Boolean
        Return False
    End Function
End Class
