Imports System.IO
Imports Un4seen.BassMOD

' One test a job of MIDView, through Form1 as the program makes it.
Public Class JobTests
    <Fact>
    Public Sub StartShowsTheSavedFilterAndSetsBassModVolume()
        ' The setting is written before Run makes the form, so TextBox2 can only show it if the
        ' form reads it at start.
        My.Settings.filter = "*.mid"
        Run(Sub()
                Assert.Equal("*.mid", Form1.TextBox2.Text)
                ' GetVolume returns the value last passed to the stub's SetVolume, whose own
                ' default is 100, so 5 shows the form set it at start.
                Assert.Equal(5, BassMOD.BASSMOD_GetVolume())
            End Sub)
    End Sub

    <Fact>
    Public Sub AddFileListsItOnceWithItsPathInSlotOne()
        Dim folder = NewFolder("a.mid")
        Dim file = Path.Combine(folder, "a.mid")
        Run(Sub()
                AddFile(file)
                ' The same path is added twice and must still give one list entry.
                AddFile(file)
                Assert.Equal({"a.mid"}, Form1.lstFiles.Items.Cast(Of String)())
                ' The arrays are compared whole with Nothing in slot 0, so the first file's path
                ' sits at index 1 while its list index is 0.
                Assert.Equal({Nothing, file}, Form1.filePaths)
                Assert.Equal({Nothing, folder}, Form1.fileFolders)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddFolderListsFilteredFilesOfAllSubfoldersAndHidesTheBarAtTheEnd()
        ' notes.txt tests the filter, and c.mid, two levels down, tests that the search goes below
        ' the first level of subfolders.
        My.Settings.dirName = NewFolder("a.mid", "notes.txt", "sub1/b.mid", "sub1/deep/c.mid", "sub2/d.mid")
        Run(Sub()
                Dim listedWhenBarHid As Integer = -1
                AddHandler Form1.ProgressBar1.VisibleChanged,
                    Sub() If Not Form1.ProgressBar1.Visible AndAlso listedWhenBarHid < 0 Then listedWhenBarHid = Form1.lstFiles.Items.Count
                Form1.TextBox2.Text = "*.mid"
                Answer("OK", AddressOf Form1.btnFromfolder.PerformClick)
                ' The names are sorted because the order in which subfolders are visited is not
                ' checked.
                Assert.Equal({"a.mid", "b.mid", "c.mid", "d.mid"}, Form1.lstFiles.Items.Cast(Of String)().OrderBy(Function(name) name))
                Assert.Equal(4, listedWhenBarHid)
                Assert.False(Form1.btnStop.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub StopDuringAScanEndsItBeforeTheNextSubfolder()
        My.Settings.dirName = NewFolder("a.mid", "sub/b.mid")
        Run(Sub()
                Form1.TextBox2.Text = "*.mid"
                ' Once the scan has begun, Stop is clicked at its first pause for input.
                AddHandler Form1.ProgressBar1.VisibleChanged,
                    Sub() If Form1.ProgressBar1.Visible Then Form1.BeginInvoke(New Action(AddressOf Form1.btnStop.PerformClick))
                Answer("OK", AddressOf Form1.btnFromfolder.PerformClick)
                Assert.Equal({"a.mid"}, Form1.lstFiles.Items.Cast(Of String)())
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectingAnItemPlaysItsFileAndAModuleAlsoOnBassMod()
        Dim folder = NewFolder("a.mid", "b.mid", "c.xm")
        Dim second = Path.Combine(folder, "b.mid")
        Dim moduleFile = Path.Combine(folder, "c.xm")
        Run(Sub()
                AddFile(Path.Combine(folder, "a.mid"))
                AddFile(second)
                AddFile(moduleFile)
                Form1.lstFiles.SelectedIndex = 1
                Assert.Equal(second & ";  4", Form1.ToolStripStatusLabel1.Text)
                Assert.Equal(second, Player.URL)
                Assert.Equal(25, Player.settings.volume)
                Assert.True(Player.controls.Playing)
                ' A .mid goes only to the media player, so the stub's MusicData is still Nothing.
                Assert.Null(BassMOD.MusicData)
                ' Button4 is disabled first so that finding it enabled again shows that selecting
                ' the module turned it back on.
                Form1.Button4.Enabled = False
                Form1.lstFiles.SelectedIndex = 2
                Assert.True(Form1.Button4.Enabled)
                ' The stub keeps the bytes it was given after applying offset and length, so
                ' equality with the file shows all of it was loaded.
                Assert.Equal(IO.File.ReadAllBytes(moduleFile), BassMOD.MusicData)
                Assert.True(BassMOD.Playing)
                Form1.Button2.PerformClick()
                Assert.False(BassMOD.Playing)
            End Sub)
    End Sub

    <Fact>
    Public Sub StopAndPlaySwapTheButtons()
        Run(Sub()
                ' Each click disables the button just pressed and enables the other, Button2
                ' stopping and Button3 playing.
                Form1.Button2.PerformClick()
                Assert.False(Player.controls.Playing)
                Assert.True(Form1.Button3.Enabled)
                Form1.Button3.PerformClick()
                Assert.True(Player.controls.Playing)
                Assert.False(Form1.Button3.Enabled)
                Assert.True(Form1.Button2.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub VolumeStepsByOneAndNeverGoesBelowZero()
        Run(Sub()
                Player.settings.volume = 1
                ' From 1, one step up gives 2; three steps down would reach -1, so ending at 0
                ' shows the floor.
                Form1.Button4.PerformClick()
                Assert.Equal(2, Player.settings.volume)
                For i = 1 To 3
                    Form1.Button5.PerformClick()
                Next
                Assert.Equal(0, Player.settings.volume)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearListEmptiesEverythingOnlyAfterYes()
        Run(Sub()
                AddFile(Path.Combine(NewFolder("a.mid"), "a.mid"))
                Form1.ToolStripStatusLabel1.Text = "status"
                ' After No the one item must still be there; only Yes empties the list, both path
                ' arrays and the status label.
                Answer("No", AddressOf Form1.btnClearfiles.PerformClick)
                Assert.Equal(1, Form1.lstFiles.Items.Count)
                Answer("Yes", AddressOf Form1.btnClearfiles.PerformClick)
                Assert.Empty(Form1.lstFiles.Items)
                Assert.Empty(Form1.filePaths)
                Assert.Empty(Form1.fileFolders)
                Assert.Equal("", Form1.ToolStripStatusLabel1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TooltipShowsTheFolderOfTheItemUnderTheMouse()
        Dim secondFolder = NewFolder("b.mid")
        Run(Sub()
                AddFile(Path.Combine(NewFolder("a.mid"), "a.mid"))
                AddFile(Path.Combine(secondFolder, "b.mid"))
                Dim item = Form1.lstFiles.GetItemRectangle(1)
                ' A point 5 pixels inside item 1's bounds lies over b.mid, and OnMouseMove is
                ' called directly because no real pointer moves.
                Raise(Form1.lstFiles, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, item.X + 5, item.Y + 5, 0))
                ' The tooltip holds the item's folder, not its full path.
                Assert.Equal(secondFolder, Form1.ToolTip1.GetToolTip(Form1.lstFiles))
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickHandsTheFileToProcessStart()
        Run(Sub()
                AddFile(Path.Combine(NewFolder("a.mid"), "a.mid"))
                ' Raise rethrows the inner exception of its reflection call, so Assert.Throws sees
                ' the Win32Exception itself.
                Form1.lstFiles.SelectedIndex = 0
                ' Debian's Mono can't open a file in its program, so Process.Start refuses it.
                Assert.Throws(Of ComponentModel.Win32Exception)(
                    Sub() Raise(Form1.lstFiles, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutSaysWhyTheWebsiteCouldNotOpen()
        Run(Sub()
                Dim box = Answer("OK", AddressOf Form1.btnHelp.PerformClick)
                ' Text is the box's caption; its message would have to be read through MessageOf.
                Assert.Equal("Could not open website", box.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub QuitSavesTheFilterAndTheLastFolder()
        Dim folder = NewFolder()
        ' The filter is built from the folder's random name so that it differs from any value an
        ' earlier run saved.
        Dim filter = "*" & Path.GetFileName(folder)
        My.Settings.dirName = folder
        Run(Sub()
                Form1.TextBox2.Text = filter
                ' dirName is blanked during the run, so finding folder after Reload shows the form
                ' kept it from start and wrote it back on quit.
                My.Settings.dirName = ""
                Answer("Yes", AddressOf Form1.btnQuit.PerformClick)
                Assert.False(Form1.Visible)
            End Sub)
        ' Reload rereads the stored settings, so the checks see what quit saved rather than values
        ' still held in memory.
        My.Settings.Reload()
        Assert.Equal(filter, My.Settings.filter)
        Assert.Equal(folder, My.Settings.dirName)
    End Sub
End Class
