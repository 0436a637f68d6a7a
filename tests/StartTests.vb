Public Class StartTests
    <Fact>
    Public Sub MainWindowShowsTodaysDate()
        Dim f As Aero.MainForm = Aero.My.MyProject.Forms.MainForm
        f.Show()
        Assert.Equal(CStr(DateTime.Today.Date), f.Label2.Text)
        f.Close()
    End Sub
End Class
