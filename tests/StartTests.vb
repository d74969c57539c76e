Public Class StartTests
    <Fact>
    Public Sub LoadShowsTheSavedFilterAndSetsTheVolume()
        My.Settings.filter = "*.mid"
        My.Forms.Form1 = Nothing
        Form1.Show()
        Assert.Equal("*.mid", Form1.TextBox2.Text)
        Assert.Equal(5, Un4seen.BassMOD.BassMOD.BASSMOD_GetVolume())
    End Sub
End Class
