''' <summary>
''' The song info dialog: title, file and length from the playlist, and the file's ID3v1 tag.
''' </summary>
Public Partial Class FileInfo
	Public Sub New()
		Me.InitializeComponent()
	End Sub
	
	''' <summary>
	''' lLength is in seconds, as the playlist keeps it; a length not yet known shows as 00:00.
	''' </summary>
	Sub SetInfo(ByVal sTitle As String, ByVal sFileName As String, ByVal lLength As Long)
		Dim mp3 As MP3TagData = New MP3TagData
		lLength = Math.Max(0, lLength)
		mp3.ReadFromFile(sFileName)
		lblTitle.Text = "Title: " & sTitle
		lblFile.Text = "File: " & sFileName
		lblLength.Text = "Length: " & Format(lLength \ 60, "00") & ":" & Format(lLength Mod 60, "00")
		lblArtist.Text = "Artist: " & mp3.Artist
		lblAlbum.Text = "Album: " & mp3.Album
		lblYear.Text = "Year: " & mp3.Year
	End Sub
	
	Sub BtnCloseClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub
End Class
