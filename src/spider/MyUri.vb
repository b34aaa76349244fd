' Wraps Uri with one extra exclude flag, cleared on construction.
Namespace spider
Public Class MyUri
    Inherits Uri

    Private mexclude As Boolean
    Public Sub New(ByVal uriString As String)
        MyBase.New(uriString)
        ' The base constructor parses first, so an invalid string throws before this line runs.
        exclude = False
    End Sub


    Public Property exclude() As Boolean
        Get
            Return mexclude
        End Get
        Set(ByVal Value As Boolean)
            mexclude = Value
        End Set
    End Property

End Class
End Namespace
