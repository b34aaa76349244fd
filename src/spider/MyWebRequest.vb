Imports System.Net
Imports System.Threading

Namespace spider
Public Class MyWebRequest

    ''' <summary>
    ''' Timeout value in milliseconds.
    ''' </summary>
    Public Timeout As Integer

    ''' <summary>
    ''' Gets web headers collection.
    ''' </summary>
    Public Headers As New WebHeaderCollection

    ' Summary:
    '     Gets or sets the value of the Referer HTTP header.
    '
    ' Returns:
    '     The string value of the Referer HTTP header.
    Public Header As String

    ' Summary:
    '     Gets the URI of the Internet resource associated with the request.
    '
    ' Returns:
    '     A Uri that represents the resource targeted by the request.
    Public RequestUri As Uri

    ' Summary:
    '     Gets or sets the request method data transfer.
    '
    ' Returns:
    '     A string that contains the request method. The default value is GET.
    Public Method As String

    Public response As MyWebResponse

    Public KeepAlive As Boolean
    ''' <summary>
    ''' The Connection header is sent only for keep-alive. Without it, HTTP 1.0 servers close after
    ''' one reply.
    ''' </summary>
    Public Sub New(ByVal uri As Uri, ByVal bKeepAlive As Boolean)
        RequestUri = uri
        ' HTTP 1.0 with host header
        Headers("Host") = uri.Host
        KeepAlive = bKeepAlive
        If (KeepAlive) Then
            ' Empty means "Keep-Alive" for client , "close" for server
            Headers("Connection") = "Keep-Alive"
        End If


        Method = "GET"


    End Sub

    ''' <summary>
    ''' Reuses the previous request only if keep-alive is wanted, the server kept the connection
    ''' open, the socket is still connected and the host matches. Otherwise it builds a new request.
    ''' </summary>
    Public Shared Function Create(ByVal uri As Uri, ByVal AliveRequest As MyWebRequest, ByVal bKeepAlive As Boolean) As MyWebRequest
        ' check if connection is alive 
        If bKeepAlive AndAlso Not AliveRequest Is Nothing AndAlso _
                Not AliveRequest.response Is Nothing AndAlso _
                AliveRequest.response.KeepAlive AndAlso _
                AliveRequest.response.socket.Connected AndAlso _
                AliveRequest.RequestUri.Host = uri.Host Then
            ' The Host header set earlier still fits, because only same-host requests reach here.
            AliveRequest.RequestUri = uri
            Return AliveRequest
        End If

        Return New MyWebRequest(uri, bKeepAlive)

    End Function

    

    ''' <summary>
    ''' Opens a new connection only when there is no response or its socket has dropped. Timeout is
    ''' applied only on a new connection, so later changes do not affect a reused socket.
    ''' </summary>
    Public Function GetResponse() As MyWebResponse

        ' check if socket is connected
        If response Is Nothing OrElse response.socket Is Nothing Then

        ElseIf response.socket.Connected Then
            GoTo send
        End If

        response = New MyWebResponse
        response.Connect(Me)
        response.SetTimeout(Timeout)
send:
        response.SendRequest(Me)

        ' Only the header is read here, before returning.
        response.ReceiveHeader()

        Return response
    End Function


End Class
End Namespace
