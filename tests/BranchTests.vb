Imports System.IO
Imports Un4seen.BassMOD

' The error paths and refusals that the jobs rest on.
Public Class BranchTests
    <Fact>
    Public Sub SelectingAFileThatHasGoneSaysSoAndPlaysNothing()
        Dim file = Path.Combine(NewFolder("a.mid"), "a.mid")
        Run(Sub()
                AddFile(file)
                IO.File.Delete(file)
                Dim box = Answer("OK", Sub() Form1.lstFiles.SelectedIndex = 0)
                Assert.Equal("File Not Found: " & file, MessageOf(box))
                Assert.False(Player.controls.Playing)
                Assert.Null(BassMOD.MusicData)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseDuringAScanIsRefusedAndStopsTheScan()
        My.Settings.dirName = NewFolder("a.mid", "sub/b.mid")
        Run(Sub()
                Form1.TextBox2.Text = "*.mid"
                AddHandler Form1.ProgressBar1.VisibleChanged,
                    Sub() If Form1.ProgressBar1.Visible Then Form1.BeginInvoke(New Action(AddressOf Form1.Close))
                Answer("OK", AddressOf Form1.btnFromfolder.PerformClick)
                Assert.True(Form1.Visible)
                Assert.Equal({"a.mid"}, Form1.lstFiles.Items.Cast(Of String)())
            End Sub)
    End Sub
End Class
