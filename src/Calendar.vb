''' <summary>
''' A month calendar, opened by a click on the date label.
''' </summary>
Public Partial Class Calendar
	Public Sub New()
		Me.InitializeComponent()
	End Sub
End Class
