Imports System.ComponentModel
Partial Public Class loading
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' The designer hides the control box, so the caller must close this window.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

End Class
