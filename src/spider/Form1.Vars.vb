Imports System.Web
Imports System.Threading
Imports AxSHDocVw
Imports SHDocVw

Namespace spider
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Vars "

#End Region
End Class

End Namespace
