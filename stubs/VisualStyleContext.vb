' Stand-in for Skybound.VisualStyles, a visual styles library that is not on this machine.
' Create turns on the Windows Forms visual styles before the first window is made.
Imports System.Windows.Forms

Namespace Skybound.VisualStyles
    Public Class VisualStyleContext
        Public Shared Function Create() As VisualStyleContext
            Application.EnableVisualStyles()
            Return New VisualStyleContext
        End Function
    End Class
End Namespace
