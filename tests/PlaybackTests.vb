''' <summary>
''' Plays generated WAV songs through MainForm and checks the track, time, seek and volume displays
''' against the media player behind them. Song appends each file to the end of the playlist, so the
''' n-th call becomes track #n. Timers are ticked by hand, and real sleeps let the sound device move
''' on, so each sleep sets how far a song has played when the next check runs.
''' </summary>
Public Class PlaybackTests
    Inherits PlayerTest

    Private Function Song(ByVal name As String, ByVal ms As Integer) As String
        Dim fileName As String = Wav(Path.Combine(Folder, name & ".wav"), ms)
        Main.AddSongToList(fileName, Main.lstMediaList.Items.Count)
        Return fileName
    End Function

    <Fact>
    Public Sub FirstPlayMeasuresTheLengthIntoTheTitle()
        Dim fileName As String = Song("song", 3000)
        Main.PlayBtn.PerformClick()
        Assert.True(Player.Playing)
        ' The first play measures the length and appends it to the title as (mm:ss).
        Assert.Equal(Main.FilterFileName(fileName) & " (00:03)", Titles()(0))
        Assert.Equal("TRACK: #1 - " & Titles()(0), Text("lblTrackInfo"))
        ' The seek bar counts tenths of a second, so 3000 ms gives 30.
        Assert.Equal(30, Main.traTimer.Maximum)
        Assert.Equal("TIME: 00:00 / 00:03", Text("lblTimer"))
    End Sub

    <Fact>
    Public Sub EnterPlaysTheSelectedTrack()
        Song("one", 1000)
        Song("two", 2000)
        Main.lstMediaList.SelectedIndex = 1
        Key(Keys.Return)
        ' Track numbers count from 1, so row 1 is shown as #2.
        Assert.StartsWith("TRACK: #2 - ", Text("lblTrackInfo"))
        Assert.EndsWith("two (00:02)", Text("lblTrackInfo"))
    End Sub

    <Fact>
    Public Sub AFileThatHasGoneGetsNoLengthAndDoesNotPlay()
        Song("gone", 1000)
        File.Delete(Path.Combine(Folder, "gone.wav"))
        Click("playToolStripMenuItem")
        Assert.False(Player.Playing)
        ' When the file cannot be opened, the length stays 0 and shows as 00:00.
        Assert.EndsWith("gone (00:00)", Titles()(0))
    End Sub

    <Fact>
    Public Sub PauseHoldsThePositionAndASecondPauseResumes()
        Song("song", 3000)
        Main.PlayBtn.PerformClick()
        Click("pauseToolStripMenuItem")
        ' The position is read right after the pause, so any drift would show after the 150 ms
        ' sleep.
        Dim held As Integer = Player.GetPositionMS()
        Threading.Thread.Sleep(150)
        Assert.True(Player.Paused)
        Assert.True(CType(Part("pauseToolStripMenuItem"), ToolStripMenuItem).Checked)
        Assert.False(CType(Part("tmrTimer"), Timer).Enabled)
        Assert.Equal(held, Player.GetPositionMS())

        ' Button3 is the second pause, which resumes playback.
        Main.Button3.PerformClick()
        Threading.Thread.Sleep(150)
        Assert.False(Player.Paused)
        Assert.True(CType(Part("tmrTimer"), Timer).Enabled)
        Assert.True(Player.GetPositionMS() > held)
    End Sub

    <Fact>
    Public Sub StopPutsTheTimeBackAndStoppingTwiceSucceeds()
        Song("song", 3000)
        Main.PlayBtn.PerformClick()
        ' The bar is moved to 10 (one second) so the stop can be seen to reset it.
        Main.traTimer.Value = 10
        Main.StopBtn.PerformClick()
        Assert.False(Player.Playing)
        Assert.Equal(0, Main.traTimer.Value)
        Assert.Equal("TIME: 00:00 / 00:03", Text("lblTimer"))
        ' Stop on an already stopped player still reports success.
        Assert.True(Player.Stop())
    End Sub

    <Fact>
    Public Sub NextAndPreviousWrapRoundAtBothEnds()
        Song("one", 1000)
        Song("two", 1000)
        Main.PlayBtn.PerformClick()
        ' From #1 of two songs, Button11 lands on #2, and next from #2 returns to #1. The
        ' selection follows the playing row.
        Main.Button11.PerformClick()
        Assert.StartsWith("TRACK: #2 - ", Text("lblTrackInfo"))
        Click("nextTrackToolStripMenuItem")
        Assert.StartsWith("TRACK: #1 - ", Text("lblTrackInfo"))
        Assert.Equal(New Integer() {0}, Main.lstMediaList.SelectedIndices.Cast(Of Integer)().ToArray())
    End Sub

    <Fact>
    Public Sub TheNextTrackStartsWhenOneEnds()
        Song("short", 200)
        Song("next", 1000)
        Main.PlayBtn.PerformClick()
        ' The 200 ms song has not ended at this first tick, so track 1 stays.
        Tick("tmrTimer")
        Assert.StartsWith("TRACK: #1 - ", Text("lblTrackInfo"))
        ' 300 ms passes the 200 ms end, so the next tick starts track 2.
        Threading.Thread.Sleep(300)
        Tick("tmrTimer")
        Assert.StartsWith("TRACK: #2 - ", Text("lblTrackInfo"))
        Assert.True(Player.Playing)
    End Sub

    <Fact>
    Public Sub RandomPlayPicksTheNextTrackAtRandom()
        For i As Integer = 1 To 20
            Song("song" & i, 1000)
        Next
        Main.PlayBtn.PerformClick()
        Press(Main, "button1")
        Assert.Equal("RANDOM: ON", Text("lblRandom"))
        Assert.True(CType(Part("randomPlayToolStripMenuItem"), ToolStripMenuItem).Checked)
        Dim played As New HashSet(Of String)
        For i As Integer = 1 To 10
            Threading.Thread.Sleep(2) ' Random is seeded by the clock's milliseconds
            Main.Button10.PerformClick()
            Assert.True(Player.Playing)
            played.Add(Text("lblTrackInfo"))
        Next
        ' If ten random picks out of twenty songs give at most two distinct tracks, the test
        ' fails.
        Assert.True(played.Count > 2)
        ' Delete removes the selected rows, and next must still find a track to play.
        Key(Keys.Delete)
        Main.Button10.PerformClick()
        Assert.True(Player.Playing)
        Click("randomPlayToolStripMenuItem")
        Assert.Equal("RANDOM: OFF", Text("lblRandom"))
    End Sub

    <Fact>
    Public Sub ReleasingTheSeekBarMovesThePosition()
        Song("song", 3000)
        Main.PlayBtn.PerformClick()
        Raise(Main.traTimer, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' The tick timer stops while the bar is held, so it cannot move the thumb under the mouse.
        Assert.False(CType(Part("tmrTick"), Timer).Enabled)
        Main.traTimer.Value = 20
        Raise(Main.traTimer, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' Value 20 is 2 s at ten steps per second. The 300 ms slack allows for playback between
        ' the release and this check.
        Assert.InRange(Player.GetPositionMS(), 2000, 2300)
        Assert.True(CType(Part("tmrTick"), Timer).Enabled)
        Tick("tmrTick")
        ' A tick right after the release must leave the bar at the released step.
        Assert.Equal(20, Main.traTimer.Value)
    End Sub

    <Fact>
    Public Sub VolumeFollowsTheSliderMenuAndMute()
        Song("song", 3000)
        Main.PlayBtn.PerformClick()
        Click("toolStripMenuItem9")
        Assert.Equal("VOL: 50%", Text("lblVolume"))
        ' Volume is on a 0 to 1000 scale, ten per percent, so 50% gives 500.
        Assert.Equal(500, Player.Volume)
        Main.CheckBox1.Checked = True
        Assert.Equal("VOL: 0%", Text("lblVolume"))
        Main.CheckBox1.Checked = False
        ' Unmuting shows 100%, not the 50% set before muting.
        Assert.Equal("VOL: 100%", Text("lblVolume"))
        CType(Part("traVolume"), TrackBar).Value = 30
        ' Setting Value raises no Scroll event, so the handler is called directly.
        Raise(Part("traVolume"), "OnScroll", EventArgs.Empty)
        Assert.Equal("VOL: 30%", Text("lblVolume"))
        Assert.Equal(300, Player.Volume)
    End Sub
End Class
