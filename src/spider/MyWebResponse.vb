Imports System.Net.Sockets
Imports System.Text

Namespace spider
''' <summary>
''' The answer to a MyWebRequest on a raw socket. Only the header is read here; the body stays
''' on the socket for the caller to receive.
''' </summary>
Public Class MyWebResponse

    Public socket As Socket

    ''' <summary>
    ''' The response head as received, status line first, ending with the blank line.
    ''' </summary>
    Public Header As String

    ''' <summary>
    ''' From Content-Length; -1 when the server sent none.
    ''' </summary>
    Public ContentLength As Integer

    ''' <summary>
    ''' True when the server answered Connection: Keep-Alive.
    ''' </summary>
    Public KeepAlive As Boolean

    ''' <summary>
    ''' The requested address, or the Location header resolved against it.
    ''' </summary>
    Public ResponseUri As Uri

    Public Sub Connect(ByVal request As MyWebRequest)
        socket = New Socket(SocketType.Stream, ProtocolType.Tcp)
        socket.Connect(request.RequestUri.Host, request.RequestUri.Port)
    End Sub

    Public Sub SetTimeout(ByVal Timeout As Integer)
        socket.SendTimeout = Timeout
        socket.ReceiveTimeout = Timeout
    End Sub

    Public Sub SendRequest(ByVal request As MyWebRequest)
        ResponseUri = request.RequestUri
        Dim head As New StringBuilder(request.Method & " " & request.RequestUri.PathAndQuery & " HTTP/1.0" & vbCrLf)
        For Each name As String In request.Headers
            head.Append(name & ": " & request.Headers(name) & vbCrLf)
        Next
        request.Header = head.Append(vbCrLf).ToString()
        socket.Send(Encoding.ASCII.GetBytes(request.Header))
    End Sub

    Public Sub ReceiveHeader()
        ' One byte at a time, so that nothing of the body is taken off the socket.
        Dim head As New StringBuilder
        Dim bytes(0) As Byte
        While Not head.ToString().EndsWith(vbCrLf & vbCrLf) AndAlso socket.Receive(bytes, 0, 1, SocketFlags.None) > 0
            head.Append(ChrW(bytes(0)))
        End While
        Header = head.ToString()

        ContentLength = -1
        KeepAlive = False
        For Each line As String In Header.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim colon As Integer = line.IndexOf(":"c)
            If colon > 0 Then
                Dim value As String = line.Substring(colon + 1).Trim()
                Select Case line.Substring(0, colon).Trim().ToLower()
                    Case "content-length"
                        Integer.TryParse(value, ContentLength)
                    Case "connection"
                        KeepAlive = value.ToLower() = "keep-alive"
                    Case "location"
                        ResponseUri = New Uri(ResponseUri, value)
                End Select
            End If
        Next
    End Sub

    Public Sub Close()
        socket.Close()
    End Sub

End Class
End Namespace
