''' <summary>
''' Checks the main window at startup and the exit menu path, driving Main and Player directly
''' instead of real user input.
''' </summary>
Public Class StartTests
    Inherits PlayerTest

    <Fact>
    Public Sub TheMainWindowShowsTodayAndAClock()
        Assert.Equal(CStr(DateTime.Today.Date), Main.Label2.Text)
        Assert.True(Main.Timer2.Enabled)
        ' Raises Timer2's tick by hand so the test need not wait for the timer before reading
        ' Label3.
        Raise(Main.Timer2, "OnTick", EventArgs.Empty)
        Assert.Matches("^\d\d:\d\d:\d\d$", Main.Label3.Text)
        Assert.NotEqual("00:00:00", Main.Label3.Text)
    End Sub

    <Fact>
    Public Sub ExitStopsPlaybackAndClosesTheWindow()
        Main.AddSongToList(Wav(Path.Combine(Folder, "song.wav"), 3000), 0)
        Main.PlayBtn.PerformClick()
        ' Keeps the player in a local so its state can still be checked once exiting has disposed
        ' Main.
        Dim mp As Aero.MediaPlayer = Player
        Click("exitToolStripMenuItem")
        Assert.False(mp.Playing)
        Assert.False(mp.Opened)
        Assert.True(Main.IsDisposed)
        Assert.True(File.Exists(Path.Combine(Folder, "gongapl.dat")))
    End Sub
End Class
