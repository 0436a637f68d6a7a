''' <summary>
''' Shown while files are added to the playlist, and closed after.
''' </summary>
Public Partial Class LoadingForm
	Public Sub New()
		Me.InitializeComponent()
	End Sub
End Class
