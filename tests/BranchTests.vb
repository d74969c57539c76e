Imports System.IO
Imports System.Reflection
Imports Un4seen.BassMOD

' The error paths and refusals that the jobs rest on.
Public Class BranchTests
    ''' <summary>
    ''' The file is listed while it exists and deleted before it is selected, so the selection meets
    ''' a listed path with nothing behind it; the test expects the not-found box and that neither
    ''' player was started or loaded.
    ''' </summary>
    <Fact>
    Public Sub SelectingAFileThatHasGoneSaysSoAndPlaysNothing()
        Dim file = Path.Combine(NewFolder("a.mid"), "a.mid")
        Run(Sub()
                AddFile(file)
                IO.File.Delete(file)
                ' Setting SelectedIndex is what starts the play attempt, and Answer's timer
                ' presses OK on the box it raises so the call can return and the box be read.
                Dim box = Answer("OK", Sub() Form1.lstFiles.SelectedIndex = 0)
                Assert.Equal("File Not Found: " & file, MessageOf(box))
                Assert.False(Player.controls.Playing)
                ' The stub fills MusicData only in BASSMOD_MusicLoad, so Nothing here shows no
                ' module load was tried.
                Assert.Null(BassMOD.MusicData)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenPlaysTheChosenFileAndNotTheListSelection()
        Dim folder = NewFolder("a.mid", "b.mid")
        Dim chosen = Path.Combine(folder, "b.mid")
        Run(Sub()
                AddFile(Path.Combine(folder, "a.mid"))
                ' a.mid is selected first so that the list holds a selection which Open has to
                ' ignore.
                Form1.lstFiles.SelectedIndex = 0
                ' Open is hidden and disabled in the designer. Its dialog starts empty, so the file
                ' is typed into Mono's file name box once the dialog shows.
                Form1.Button1.Visible = True
                Form1.Button1.Enabled = True
                ' fileNameComboBox is a private field of Mono's FileDialog, read by reflection so
                ' the handler below can type into it.
                Dim nameBox As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form1.OpenFileDialog1)
                ' The handler stays attached for the rest of the test, so any later showing of the
                ' dialog would get the same path.
                AddHandler nameBox.VisibleChanged, Sub() nameBox.Text = chosen
                Answer("Open", AddressOf Form1.Button1.PerformClick)
                ' Both checks name b.mid, not the selected a.mid, and the status label holds the
                ' bare path with nothing after it.
                Assert.Equal(chosen, Player.URL)
                Assert.Equal(chosen, Form1.ToolStripStatusLabel1.Text)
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
                ' A visible form means Close was refused, and only the top folder's a.mid being
                ' listed means the scan ended before sub was read.
                Assert.Equal({"a.mid"}, Form1.lstFiles.Items.Cast(Of String)())
            End Sub)
    End Sub
End Class
