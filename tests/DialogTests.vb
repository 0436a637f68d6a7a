Public Class DialogTests
    Inherits PlayerTest

    ''' <summary>
    ''' Returns the label texts in the order title, file, length, artist, album, year.
    ''' </summary>
    Private Function ShowInfo(ByVal fileName As String) As String()
        Main.AddSongToList(fileName, 0)
        Main.PlayBtn.PerformClick()
        Dim shown() As String = Nothing
        OnDialog(Sub(frm)
                     Dim info As Aero.FileInfo = CType(frm, Aero.FileInfo)
                     shown = {info.lblTitle.Text, info.lblFile.Text, info.lblLength.Text, info.lblArtist.Text, info.lblAlbum.Text, info.lblYear.Text}
                     Press(info, "btnClose")
                 End Sub)
        Key(Keys.Alt Or Keys.I)
        Return shown
    End Function

    <Fact>
    Public Sub ShowInfoGivesTheTagOfATaggedFile()
        ' Title, artist and album take 30 bytes each after TAG, and Mp3 pads the tag to 128 bytes
        ' with zeros. The artist is padded with zeros and the other fields with spaces, and every
        ' field must read back without its padding.
        Dim tag As String = "TAG" & "Title".PadRight(30) & "Artist".PadRight(30, Chr(0)) & "Album".PadRight(30) & "2009"
        Dim song As String = Mp3(Path.Combine(Folder, "tagged.mp3"), 77, tag)
        ' 77 frames of about 26.1 ms make roughly 2.01 s, shown as 00:02. The title comes from the
        ' playlist, not from the tag.
        Assert.Equal({"Title: " & Main.FilterFileName(song), "File: " & song, "Length: 00:02", "Artist: Artist", "Album: Album", "Year: 2009"}, ShowInfo(song))
        ' A reader that lets others only read, as the device playing the file does on Windows.
        Using reader As New FileStream(song, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The tag must still read while another handle shares the file for reading only.
            Assert.Equal("Artist: Artist", ShowInfo(song)(3))
        End Using
    End Sub

    <Fact>
    Public Sub ShowInfoLeavesTheTagEmptyForAnUntaggedFile()
        Key(Keys.Alt Or Keys.I)
        Dim song As String = Wav(Path.Combine(Folder, "plain.wav"), 1000)
        Assert.Equal({"Title: " & Main.FilterFileName(song), "File: " & song, "Length: 00:01", "Artist: ", "Album: ", "Year: "}, ShowInfo(song))
    End Sub

    <Fact>
    Public Sub AFileShorterThanATagGivesEmptyFields()
        Dim fileName As String = Path.Combine(Folder, "short.mp3")
        ' Three bytes, well short of a 128-byte tag.
        File.WriteAllText(fileName, "TAG")
        Dim mp3 As New Aero.MP3TagData
        mp3.ReadFromFile(fileName)
        Assert.Equal({"", "", "", ""}, {mp3.SongTitle, mp3.Artist, mp3.Album, mp3.Year})
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsName()
        Dim shown As Form = Nothing
        OnDialog(Sub(frm)
                     shown = frm
                     Assert.Contains("Aero Playlist Player", frm.Controls.Cast(Of Control).Select(Function(c) c.Text))
                     Press(frm, "btnOK")
                 End Sub)
        Click("aboutToolStripMenuItem")
        Assert.IsType(Of Aero.AboutForm)(shown)
        Assert.False(shown.Visible)
    End Sub

    <Fact>
    Public Sub ClickingTheDateOpensTheCalendar()
        Raise(Main.Label2, "OnClick", EventArgs.Empty)
        ' The default instance is shown without blocking, so it can be checked right after the
        ' click.
        Dim calendar As Aero.Calendar = Aero.My.MyProject.Forms.Calendar
        Assert.True(calendar.Visible)
        Assert.Single(calendar.Controls.OfType(Of MonthCalendar)())
        calendar.Close()
    End Sub
End Class
