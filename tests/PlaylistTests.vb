''' <summary>
''' Checks how songs get into the playlist and back out: the add dialog, dropped folders, M3U import
''' and export, the list saved at close, and row editing with mouse and keys. M3u writes each
''' playlist into the test's own folder, so relative entries resolve there. Some tests go through
''' MainForm's controls, and others call PlayListManager directly to pin down its parsing and
''' writing rules.
''' </summary>
Public Class PlaylistTests
    Inherits PlayerTest

    Private Function M3u(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim fileName As String = Path.Combine(Folder, name)
        File.WriteAllLines(fileName, lines)
        Return fileName
    End Function

    <Fact>
    Public Sub AddButtonAddsTheChosenFile()
        ' The two dots in the name check that only the last extension is dropped from the title.
        Dim song As String = Wav(Path.Combine(Folder, "a.b.wav"), 1000)
        Answer(song)
        Click("btnOpen")
        Assert.Equal({Main.FilterFileName(song)}, Titles())
        Assert.Equal("SONGS: 1", Main.lblInfo.Text)
        ' The loading window must be closed once adding is done.
        Assert.Empty(Application.OpenForms.OfType(Of Aero.LoadingForm)())
    End Sub

    <Fact>
    Public Sub FileNamesAreTitledWithoutFolderAndExtension()
        ' The folder and the last extension are removed, and a name with no extension stays whole.
        Assert.Equal("a.b", Main.FilterFileName("C:\Music\a.b.mp3"))
        Assert.Equal("noext", Main.FilterFileName("noext"))
    End Sub

    <Fact>
    Public Sub DroppedFoldersAreWalkedSubfoldersFirstThenByExtension()
        Dim dir As String = Path.Combine(Folder, "music")
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        Dim a As String = Wav(Path.Combine(dir, "a.wav"), 100)
        Dim b As String = Mp3(Path.Combine(dir, "b.mp3"), 4)
        Dim c As String = Wav(Path.Combine(dir, "sub", "c.wav"), 100)
        ' The playlist lists a.wav again under its own title and length, so a.wav appears twice.
        File.WriteAllLines(Path.Combine(dir, "list.m3u"), {"#EXTINF:10,Listed", "a.wav"})
        Dim data As New DataObject(DataFormats.FileDrop, New String() {dir})
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Raise(Main.lstMediaList, "OnDragEnter", e)
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        Raise(Main.lstMediaList, "OnDragDrop", e)
        ' The subfolder's c.wav comes first, then the MP3, then the WAV, then the M3U's entry.
        ' That gives four rows from three sound files.
        Assert.Equal({Main.FilterFileName(c), Main.FilterFileName(b), Main.FilterFileName(a), "Listed (00:10)"}, Titles())
        Assert.Equal("SONGS: 4", Main.lblInfo.Text)
        Assert.Empty(Application.OpenForms.OfType(Of Aero.LoadingForm)())

        ' Dropped text is refused at drag enter.
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "a"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Raise(Main.lstMediaList, "OnDragEnter", text)
        Assert.Equal(DragDropEffects.None, text.Effect)
    End Sub

    <Fact>
    Public Sub ImportedEntriesWithALengthShowIt()
        ' The upper-case .M3U must still be taken as a playlist. 61 s shows as 01:01, and the
        ' entry without #EXTINF gets no length suffix.
        Answer(M3u("list.M3U", "#EXTM3U", "#EXTINF:61,Known", "known.mp3", "other.wav"))
        Click("addFilesToolStripMenuItem")
        Assert.Equal({"Known (01:01)", "other"}, Titles())
        ' The relative entry is resolved against the playlist's folder.
        Assert.Equal(Path.Combine(Folder, "known.mp3"), CType(Main.lstMediaList.Items(0), Aero.PlayListData).FileName)
    End Sub

    <Fact>
    Public Sub SavedPlaylistReadsBackTheSame()
        Main.ImportPlayList(M3u("in.m3u", "#EXTINF:61,Known", "known.mp3", "other.wav"))
        Dim before() As String = Titles()
        Dim saved As String = Path.Combine(Folder, "out.m3u")
        Answer(saved)
        Click("btnSave")
        Main.lstMediaList.Items.Clear()
        Main.ImportPlayList(saved)
        Assert.Equal(before, Titles())
        ' The length survives the round trip through the #EXTINF line.
        Assert.Equal(61, CType(Main.lstMediaList.Items(0), Aero.PlayListData).Length)
    End Sub

    <Fact>
    Public Sub ThePlaylistComesBackAtTheNextStart()
        Main.ImportPlayList(M3u("in.m3u", "#EXTINF:61,Known", "known.mp3", "other.wav"))
        Dim before() As String = Titles()
        ' Closing writes gongapl.dat into the current directory, which the constructor set to this
        ' test's folder.
        Main.Close()
        Assert.True(File.Exists(Path.Combine(Folder, "gongapl.dat")))
        ' Start builds a fresh default instance, which must load the saved list.
        Dim again As Aero.MainForm = Start()
        Assert.Equal(before, Titles(again))
        Assert.Equal("SONGS: 2", again.lblInfo.Text)
        ' Dispose only closes Main, which is already closed, so the second form is closed here.
        Press(again, "exitToolStripMenuItem")
    End Sub

    <Fact>
    Public Sub ReadSkipsCommentsAndTakesRelativePathsFromThePlaylistsFolder()
        ' The playlist holds a header, a comment, a blank line, a titled entry with a relative
        ' path, and a rooted path with no #EXTINF.
        Dim pl As New Aero.PlayListManager(M3u("rules.m3u", "#EXTM3U", "# a comment", "", "#EXTINF:5,Five", "sub/five.wav", "/music/plain.mp3"))
        pl.Read()
        Assert.Equal(2, pl.Songs)
        ' The relative path is joined to the playlist's folder.
        Assert.Equal(Path.Combine(Folder, "sub", "five.wav"), pl.SongFile(0))
        Assert.Equal("Five", pl(0))
        Assert.Equal(5, pl.SongLength(0))
        ' Path.Combine returns a rooted second path unchanged, so this entry keeps its path as
        ' written.
        Assert.Equal("/music/plain.mp3", pl.SongFile(1))
        ' Without #EXTINF, the title is the file name without its extension and the length is 0.
        Assert.Equal("plain", pl(1))
        Assert.Equal(0, pl.SongLength(1))
    End Sub

    <Fact>
    Public Sub SaveWritesNoLineForTheEmptyLastSlot()
        Dim fileName As String = Path.Combine(Folder, "out.m3u")
        ' In VB, Nothing compares equal to an empty string, so the third slot is skipped. Song b
        ' has no title, so its length of -1 is never written.
        Call New Aero.PlayListManager(fileName).SaveToM3U({"/m/a.wav", "/m/b.wav", Nothing}, {"A", Nothing, Nothing}, {7, -1, 0})
        Assert.Equal({"#EXTM3U", "#EXTINF:7,A", "/m/a.wav", "/m/b.wav"}, File.ReadAllLines(fileName))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowAndKeepsThePlayingOne()
        ' One row: Mono's ListBox keeps stale selected indices when a row is removed, so several
        ' selected rows are not all removed under Mono.
        For Each name As String In {"one", "two", "three"}
            ' The rows end up in call order (one, two, three), as the final titles show.
            Main.AddSongToList(Wav(Path.Combine(Folder, name & ".wav"), 1000), 0)
        Next
        Main.lstMediaList.SelectedIndex = 1
        ' Row 1 (two) plays, so only its title gains the measured length.
        Main.PlayBtn.PerformClick()
        Main.lstMediaList.ClearSelected()
        Main.lstMediaList.SetSelected(0, True)
        Key(Keys.Delete)
        Assert.Equal({Main.FilterFileName(Path.Combine(Folder, "two.wav")) & " (00:01)", Main.FilterFileName(Path.Combine(Folder, "three.wav"))}, Titles())
        ' The playing index moves from 1 to 0 when the row above it is removed.
        Assert.Equal(0, Part("playingIndex"))
        Assert.Equal("SONGS: 2", Main.lblInfo.Text)
    End Sub

    <Fact>
    Public Sub RowsAreSelectedRemovedAndMovedWithMouseAndKeys()
        For Each name As String In {"one", "two", "three"}
            ' These files do not exist, since only the titles matter here.
            Main.AddSongToList(name & ".wav", 0)
        Next
        ' h is the row height, so y = h + 2 falls inside row 1 and y = 2h + 2 inside row 2.
        Dim h As Integer = Main.lstMediaList.GetItemRectangle(1).Top - Main.lstMediaList.GetItemRectangle(0).Top
        Key(Keys.Control Or Keys.A)
        Assert.Equal(3, Main.lstMediaList.SelectedItems.Count)

        ' A right click opens the song menu and narrows the selection to the row under the mouse.
        Raise(Main.lstMediaList, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, h + 2, 0))
        Dim menu As ContextMenuStrip = CType(Part("mnuSongOption"), ContextMenuStrip)
        Assert.True(menu.Visible)
        menu.Close()
        Assert.Equal({"two"}, Main.lstMediaList.SelectedItems.Cast(Of Object).Select(Function(i) i.ToString()))

        ' Moving the mouse with the left button held drags the selected row down to row 2.
        Raise(Main.lstMediaList, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, 2 * h + 2, 0))
        Assert.Equal({"one", "three", "two"}, Titles())
        Assert.Equal(2, Main.lstMediaList.SelectedIndex)

        ' The menu's delete removes the selected row, which is now two at index 2.
        Click("mnuSODelete")
        Assert.Equal({"one", "three"}, Titles())
    End Sub

    <Fact>
    Public Sub ClearPlaylistAsksFirst()
        Main.AddSongToList(Path.Combine(Folder, "one.wav"), 0)
        ' The dialog is shown without blocking, since Press below runs as soon as the click
        ' returns, with no OnDialog armed.
        Click("Button6")
        Press(Aero.My.MyProject.Forms.Areyousure, "btnNo")
        Assert.Equal(1, Main.lstMediaList.Items.Count)
        Click("clearPlaylistToolStripMenuItem")
        Dim dialog As Aero.Areyousure = Aero.My.MyProject.Forms.Areyousure
        Assert.True(dialog.Visible)
        ' Yes clears the list and resets the count label before closing.
        Press(dialog, "btnYes")
        Assert.Empty(Titles())
        Assert.Equal("SONGS: 0", Main.lblInfo.Text)
        ' A form shown modelessly is disposed when it is closed.
        Assert.True(dialog.IsDisposed)
    End Sub
End Class
