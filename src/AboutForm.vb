Public Partial Class AboutForm
	Public Sub New()
		Me.InitializeComponent()
	End Sub
	
	Sub BtnOKClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
		' Closing leaves the dialog hidden, as AboutShowsTheProgramsName checks.
		Me.Close()
	End Sub
End Class
