' Stand-in for AxSHDocVw.AxWebBrowser, the Internet Explorer ActiveX browser, which cannot run
' here. It renders no page: it keeps the address it is sent to as LocationURL, shows that address
' and raises DownloadComplete.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxSHDocVw
    Public Class AxWebBrowser
        Inherits Label
        Implements ISupportInitialize

        Public Event DownloadComplete As EventHandler

        Public Property ContainingControl As ContainerControl
        Public Property OcxState As AxHost.State
        Public ReadOnly Property LocationURL As String = ""

        Public Sub Navigate2(ByVal URL As String)
            _LocationURL = URL
            Text = URL
            RaiseEvent DownloadComplete(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
