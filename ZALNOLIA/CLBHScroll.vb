''' <summary>
''' Adds lines to a ListBox and widens its horizontal scroll range to the longest line, so a long
''' status line can be scrolled into view.
''' </summary>
Public Class CLBHScroll
    Private list As ListBox

    Public Sub Init(ByVal target As ListBox)
        list = target
        list.HorizontalScrollbar = True
    End Sub

    Public Sub AddItem(ByVal text As String)
        list.Items.Add(text)
        Dim width As Integer = TextRenderer.MeasureText(text, list.Font).Width + 4
        If width > list.HorizontalExtent Then list.HorizontalExtent = width
        list.TopIndex = list.Items.Count - 1
    End Sub
End Class
