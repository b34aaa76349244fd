' Stand-in for the MSXML2 XMLHTTP COM object, which is not on this machine. It makes the request
' for real with System.Net, synchronously on send; a request that gets no answer throws there.
Imports System.IO
Imports System.Net

Namespace MSXML2
    Public Interface XMLHTTP
        Sub open(ByVal bstrMethod As String, ByVal bstrUrl As String)
        Sub setRequestHeader(ByVal bstrHeader As String, ByVal bstrValue As String)
        Sub send()
        ReadOnly Property readyState As Integer
        ReadOnly Property responseText As String
    End Interface

    Public Class XMLHTTPClass
        Implements XMLHTTP

        Private request As HttpWebRequest
        Private state As Integer
        Private text As String = ""

        Public Sub open(ByVal bstrMethod As String, ByVal bstrUrl As String) Implements XMLHTTP.open
            request = CType(WebRequest.Create(bstrUrl), HttpWebRequest)
            request.Method = bstrMethod
            text = ""
            state = 1
        End Sub

        Public Sub setRequestHeader(ByVal bstrHeader As String, ByVal bstrValue As String) Implements XMLHTTP.setRequestHeader
            If String.Equals(bstrHeader, "Content-Type", StringComparison.OrdinalIgnoreCase) Then
                request.ContentType = bstrValue
            Else
                request.Headers(bstrHeader) = bstrValue
            End If
        End Sub

        ''' <summary>
        ''' Blocks until the whole body is read and goes straight to readyState 4; the MSXML2
        ''' object, opened without an async argument as here, returns from send at once.
        ''' </summary>
        Public Sub send() Implements XMLHTTP.send
            Dim response As WebResponse
            Try
                response = request.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing
                response = ex.Response
            End Try
            Using reader As New StreamReader(response.GetResponseStream())
                text = reader.ReadToEnd()
            End Using
            response.Close()
            state = 4
        End Sub

        Public ReadOnly Property readyState As Integer Implements XMLHTTP.readyState
            Get
                Return state
            End Get
        End Property

        Public ReadOnly Property responseText As String Implements XMLHTTP.responseText
            Get
                Return text
            End Get
        End Property
    End Class
End Namespace
