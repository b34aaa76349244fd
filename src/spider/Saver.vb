Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace spider
''' <summary>
''' Writes a serializable object, such as a project's Settings, to a file and reads it back.
''' </summary>
Public Class Saver

    Public Shared Sub Save(ByVal obj As Object, ByVal filename As String)
        Using stream As New FileStream(filename, FileMode.Create)
            Dim formatter As New BinaryFormatter
            formatter.Serialize(stream, obj)
        End Using
    End Sub

    Public Shared Function Read(ByVal filename As String) As Object
        Using stream As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim formatter As New BinaryFormatter
            Return formatter.Deserialize(stream)
        End Using
    End Function

End Class
End Namespace
