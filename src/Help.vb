''' <summary>
''' A plain Help window; only My.Forms.Help in MainForm names it.
''' </summary>
Public Class Help
	Inherits System.Windows.Forms.Form
	
	Public Sub New()
		Me.Text = "Help"
	End Sub
End Class
