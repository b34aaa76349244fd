Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' A small website on 127.0.0.1 for the crawler. It serves the pages it is given, 404 for any
''' other path, and keeps a connection open after a reply when the request asked for keep-alive.
''' </summary>
Public Class TestSite
    Implements IDisposable

    ''' <summary>
    ''' Maps a request path such as /a.html to the HTML body served for it, under a lock shared with
    ''' the serving threads.
    ''' </summary>
    Public ReadOnly Pages As New Dictionary(Of String, String)
    ''' <summary>
    ''' The path of every request, in the order they came.
    ''' </summary>
    Public ReadOnly Requests As New List(Of String)
    ''' <summary>
    ''' Incremented once per accepted socket, so a test can tell whether requests shared a
    ''' kept-alive connection.
    ''' </summary>
    Public Connections As Integer
    ''' <summary>
    ''' Port 0 lets the system pick a free port, which Root reads back from the bound endpoint.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)

    Public Sub New()
        ' Listening starts before the accept thread runs, so Root is valid as soon as the
        ' constructor returns.
        listener.Start()
        Dim accepter As New Thread(AddressOf Accept) With {.IsBackground = True}
        accepter.Start()
    End Sub

    Public ReadOnly Property Root As String
        Get
            Return "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/"
        End Get
    End Property

    Private Sub Accept()
        ' The loop ends when Dispose stops the listener and AcceptSocket throws SocketException.
        Try
            While True
                Dim client As Socket = listener.AcceptSocket()
                Interlocked.Increment(Connections)
                Dim serving As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                serving.Start()
            End While
        Catch ex As SocketException
        End Try
    End Sub

    Private Sub Serve(ByVal client As Socket)
        Try
            Using client
                Dim keepAlive As Boolean = True
                While keepAlive
                    Dim head As New StringBuilder
                    Dim b(0) As Byte
                    ' The head is read one byte at a time until the blank line that ends it; a
                    ' zero-byte Receive means the client closed, which ends serving.
                    While Not head.ToString().EndsWith(vbCrLf & vbCrLf)
                        If client.Receive(b) = 0 Then Return
                        head.Append(ChrW(b(0)))
                    End While
                    ' The second space-separated token of the request line is the path, e.g. "GET
                    ' /a.html HTTP/1.1" gives /a.html.
                    Dim path As String = head.ToString().Split(" "c)(1)
                    SyncLock Requests
                        Requests.Add(path)
                    End SyncLock
                    keepAlive = head.ToString().IndexOf("Connection: Keep-Alive", StringComparison.OrdinalIgnoreCase) >= 0
                    Dim body As String = Nothing
                    Dim status As String = "200 OK"
                    SyncLock Pages
                        If Not Pages.TryGetValue(path, body) Then
                            status = "404 Not Found"
                            ' The 404 body still holds a link, so a crawler that follows links
                            ' from error pages would request /from404.html.
                            body = "<html><a href=""/from404.html"">not here</a></html>"
                        End If
                    End SyncLock
                    Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
                    ' Content-Length counts UTF-8 bytes, not characters. Without Keep-Alive the
                    ' reply says close and the loop exits, which disposes the socket.
                    Dim reply As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html" & vbCrLf &
                        "Content-Length: " & bytes.Length & vbCrLf &
                        If(keepAlive, "Connection: Keep-Alive", "Connection: close") & vbCrLf & vbCrLf
                    client.Send(Encoding.ASCII.GetBytes(reply))
                    client.Send(bytes)
                End While
            End Using
        Catch ex As SocketException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
