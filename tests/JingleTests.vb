''' <summary>
''' Drives the jingle player through its buttons with a real 1200 ms WAV. After each forced tick of
''' DurationTimer3 it reads the elapsed time from Duration3, and it checks that the timer runs while
''' the jingle plays or is paused.
''' </summary>
Public Class JingleTests
    Inherits PlayerTest

    <Fact>
    Public Sub TheJinglePlaysPausesStopsAndEnds()
        Dim jingle As String = Wav(Path.Combine(Folder, "jingle.wav"), 1200)
        ' A cancelled dialog leaves the label at its prompt.
        Answer(Nothing)
        Main.Button16.PerformClick()
        Assert.Equal("Add a Jingle", Main.Label12.Text)
        Answer(jingle)
        Main.Button16.PerformClick()
        Assert.Equal("jingle.wav", Main.Label12.Text)
        Tick("DurationTimer3")
        Assert.Equal("00:00", Main.Duration3.Text)
        Assert.False(Main.DurationTimer3.Enabled)

        Main.Button2.PerformClick()
        Assert.True(Main.DurationTimer3.Enabled)
        ' 1050 ms passes one whole second but stays under the 1200 ms length.
        Threading.Thread.Sleep(1050)
        Tick("DurationTimer3")
        Assert.Equal("00:01", Main.Duration3.Text)
        Main.Button4.PerformClick()
        Threading.Thread.Sleep(300)
        Tick("DurationTimer3")
        Assert.Equal("00:01", Main.Duration3.Text)
        ' A pause keeps the timer running, unlike a stop.
        Assert.True(Main.DurationTimer3.Enabled)

        Main.Button2.PerformClick()
        ' About 1050 ms had already played, so 300 ms more passes the 1200 ms end, and the tick
        ' finds the jingle finished and back at 00:00.
        Threading.Thread.Sleep(300)
        Tick("DurationTimer3")
        Assert.Equal("00:00", Main.Duration3.Text)
        Assert.False(Main.DurationTimer3.Enabled)

        Main.Button2.PerformClick()
        Threading.Thread.Sleep(1050)
        Tick("DurationTimer3")
        Main.Button5.PerformClick()
        Assert.Equal("00:00", Main.Duration3.Text)
        Assert.False(Main.DurationTimer3.Enabled)
        Main.Button2.PerformClick()
        ' A play after a stop starts over, so a tick straight away still shows 00:00.
        Tick("DurationTimer3")
        Assert.Equal("00:00", Main.Duration3.Text)
    End Sub
End Class
