''' <summary>
''' Asks before the playlist of the main window is cleared.
''' </summary>
Public Partial Class Areyousure
	Public Sub New()
		Me.InitializeComponent()
	End Sub
	
	Sub BtnYesClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnYes.Click
		MainForm.lstMediaList.Items.Clear()
		MainForm.lblInfo.Text = "SONGS: 0"
		Me.Close()
	End Sub
	
	Sub BtnNoClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnNo.Click
		Me.Close()
	End Sub
End Class
