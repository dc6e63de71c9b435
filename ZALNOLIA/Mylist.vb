''' <summary>
''' Pairs a display name with a string identifier for use as a list item: ToString returns only the
''' name, so the name is what shows, while ItemData carries the ID; both start empty without
''' arguments.
''' </summary>
Public Class Mylist
    Private sName As String
    Private sID As String

    Public Sub New()
        sName = ""
        sID = ""
    End Sub
    Public Sub New(ByVal Name As String, ByVal ID As String)
        sName = Name
        sID = ID
    End Sub

    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal Value As String)
            sName = Value
        End Set
    End Property

    Public Property ItemData() As String
        Get
            Return sID
        End Get
        Set(ByVal Value As String)
            sID = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ToString = sName
    End Function
End Class
