' Plays audio and video files chosen by the user and keeps a browsable list of files gathered from
' file dialogs or a recursive folder scan. Playback uses two engines, the Player control and
' BassMOD, and the isMod flag decides which one the stop, play, volume and closing handlers
' address. The list is a ListBox of file names backed by two parallel 1-based arrays of full paths
' and folders. isBusy and isCancelled coordinate the folder scan with the stop button and form
' closing, and the scan folder and wildcard filter persist through My.Settings.
Imports System.IO
Imports Un4seen.BassMOD

Public Class Form1
    ''' <summary>
    ''' isBusy blocks list changes while an operation runs, isCancelled is polled by the folder
    ''' scan, and isProcessed is True only while PlaySelectedFile runs StartProcessing.
    ''' </summary>
    Dim isBusy, isCancelled, isProcessed As Boolean
    Dim dirName, filter As String

    ''' <summary>
    ''' Element 0 is never filled: list item k lives at index k+1, so both arrays are always one
    ''' longer than the list once a file is added, and they grow together.
    ''' </summary>
    Public filePaths() As String = {}
    Public fileFolders() As String = {}

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both engines are stopped and BassMOD is freed and re-initialised (default device, 44100
        ' Hz) so nothing from the previous file keeps playing when a new one is picked.
        Player.controls.stop()
        BassMOD.BASSMOD_MusicStop()
        BassMOD.BASSMOD_Free()
        BassMOD.BASSMOD_Init(-1, 44100, 0)

        OpenFileDialog1.FileName = ""
        ' Each pair of segments is a description and its wildcard pattern, so every appended
        ' string must start with a bar to keep the pairs aligned.
        OpenFileDialog1.Filter = "All files|*.*"
        OpenFileDialog1.Filter += "|Audio Video Interleave|*.avi"
        OpenFileDialog1.Filter += "|Midi Music|*.mid"
        OpenFileDialog1.Filter += "|Music Module|*.it;*.mod;*.s3m;*.xm"
        OpenFileDialog1.Filter += "|MP3 Music|*.mp3"
        OpenFileDialog1.Filter += "|Creative Voice|*.voc"
        OpenFileDialog1.Filter += "|Wave Sound|*.wav"

        If OpenFileDialog1.ShowDialog() <> DialogResult.Cancel Then
            Me.ActiveControl = StatusStrip1
            Button1.Enabled = False
            filename = OpenFileDialog1.FileName

            Me.UseWaitCursor = True
            ' DoEvents lets the wait cursor and disabled button repaint before the blocking file
            ' read below.
            System.Windows.Forms.Application.DoEvents()

            ToolStripStatusLabel1.Text = "Loading..."
            Button2.Enabled = True
            Button3.Enabled = True
            TextBox2.Enabled = True
            Button6.Enabled = True
            ' The whole file is held in memory as bytes, and Button3 reloads module playback from
            ' this buffer.
            XmFileData = File.ReadAllBytes(filename)

            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            StartProcessing(filename)
            ToolStripStatusLabel1.Text = filename

            Me.UseWaitCursor = False
            System.Windows.Forms.Application.DoEvents()
            ' Nudging the pointer one pixel makes Windows re-query the cursor, so the wait cursor
            ' is replaced at once instead of on the next real mouse move.
            Cursor.Position = New Point(Cursor.Position.X + 1, Cursor.Position.Y)
            Button1.Enabled = True
        End If

    End Sub

    Private Sub PlaySelectedFile()
        If Not isBusy Then
            If lstFiles.Items.Count = 0 Then
                MessageBox.Show("Please add files.", "Add files", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' isBusy stops list edits and folder scans from starting during playback, and
                ' isProcessed tells btnStop that playback rather than a scan is running.
                isBusy = True
                isProcessed = True
                StartProcessing()
                isProcessed = False
                isBusy = False
                Application.DoEvents()
            End If
        End If

    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Show()
        Me.Focus()

        If Debugger.IsAttached Then
            ' Under a debugger the Stop button starts enabled, outside one it stays disabled until
            ' a file is opened.
            Button2.Enabled = True
        End If
        dirName = My.Settings.dirName
        filter = My.Settings.filter
        TextBox2.Text = filter

        Me.ActiveControl = StatusStrip1

        Try
            ' initialize BassMOD (=> default device, 44.1khz)
            Dim Ok As Boolean = BassMOD.BASSMOD_Init(-1, 44100, 0)
            ' If BassMOD cannot start, End terminates the process at once, skipping the remaining
            ' load steps and the closing handlers.
            If Not Ok Then
                MsgBox("Error; Failed to Start BassMod")
                End
            End If

            ' bei Bedarf mit BassMOD.BASSMOD_SetVolume() die Lautstärke ändern

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This runs after the Try block, so the initial module volume is set even when
        ' initialisation threw and the error was only shown.
        BassMOD.BASSMOD_SetVolume(5)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Stop and Play are toggled as a pair so only the action that makes sense is enabled.
        Button2.Enabled = False
        Button3.Enabled = True
        If isMod = False Then
            Player.controls.stop()
        Else
            BassMOD.BASSMOD_MusicStop()
        End If
        Me.ActiveControl = StatusStrip1
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Button2.Enabled = True
        Button3.Enabled = False
        If isMod = False Then
            Player.controls.play()
        Else
            ' For modules the data is reloaded from XmFileData and played from the start each
            ' time, with looping, volume ramping, surround and length calculation enabled.
            BassMOD.BASSMOD_MusicSetPosition(0)
            BassMOD.BASSMOD_MusicLoad(XmFileData, 0, XmFileData.Length, BASSMusic.BASS_MUSIC_RAMPS Or BASSMusic.BASS_MUSIC_LOOP Or BASSMusic.BASS_MUSIC_SURROUND Or BASSMusic.BASS_MUSIC_CALCLEN)
            BassMOD.BASSMOD_MusicPlay()
        End If

        Me.ActiveControl = StatusStrip1
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If isMod Then BassMOD.BASSMOD_MusicStop()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If isMod Then
            BassMOD.BASSMOD_SetVolume(BassMOD.BASSMOD_GetVolume + 1)
        Else
            Player.settings.volume = Player.settings.volume + 1
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim s As Integer
        If isMod Then
            s = BassMOD.BASSMOD_GetVolume
            ' Lowering stops at zero, so repeated clicks never pass a negative volume to either
            ' engine.
            If s > 0 Then BassMOD.BASSMOD_SetVolume(s - 1)
        Else
            s = Player.settings.volume
            If s > 0 Then Player.settings.volume = s - 1
        End If
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' While a scan runs, closing is refused and isCancelled is set; the scan sees the flag at
        ' its next DoEvents and stops, and the user must close again.
        If isBusy Then
            isCancelled = True
            e.Cancel = True
        Else
            SaveSettings()
        End If
    End Sub

    Private Sub SaveSettings()
        My.Settings.dirName = dirName
        ' The wildcard is read back from TextBox2 so an edited filter is saved even if no scan
        ' used it.
        filter = TextBox2.Text
        My.Settings.filter = filter
        My.Settings.Save()
    End Sub

    Private Sub btnAddfile_Click(sender As Object, e As EventArgs) Handles btnAddfile.Click
        If Not Me.isBusy Then

            ' Setting the filter here replaces the longer filter left by Button1, so this dialog
            ' shows MIDI files first.
            OpenFileDialog1.Filter = "MID Music|*.mid|All files|*.*"


            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                isBusy = True
                addFiles(OpenFileDialog1.FileNames)
                isBusy = False
            End If
        End If
    End Sub

    Private Sub addFiles(ByVal fileNames() As String)
        Try
            ' New entries are appended after the current list length, for example with 2 files
            ' listed the next path goes to filePaths(3) and the arrays are resized to 4.
            Dim i As Integer = lstFiles.Items.Count
            For Each filePath In fileNames
                filename = filePath
                ' Paths already present are skipped, so adding the same file or folder twice does
                ' not duplicate entries.
                If Not filePaths.Contains(filename) Then
                    Dim fileInfo As System.IO.FileInfo = New System.IO.FileInfo(filename)
                    Array.Resize(filePaths, i + 2)
                    Array.Resize(fileFolders, i + 2)

                    filePaths(i + 1) = filename
                    fileFolders(i + 1) = fileInfo.DirectoryName
                    lstFiles.Items.Add(fileInfo.Name)
                    i = i + 1
                End If
            Next
        Catch
        End Try

    End Sub

    Private Sub btnClearfiles_Click(sender As Object, e As EventArgs) Handles btnClearfiles.Click
        If Not isBusy Then
            If lstFiles.Items.Count > 0 Then
                If MessageBox.Show("Do you want to clear the list?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    lstFiles.Items.Clear()

                    ' Both arrays are reset together so the 1-based mapping to the emptied list
                    ' starts again from index 1.
                    filePaths = {}
                    fileFolders = {}
                    ToolStripStatusLabel1.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub btnFromfolder_Click(sender As Object, e As EventArgs) Handles btnFromfolder.Click
        If Not Me.isBusy Then
            With FolderBrowserDialog1
                .SelectedPath = dirName

                If .ShowDialog() = DialogResult.OK Then
                    dirName = .SelectedPath
                    ' The chosen folder is kept in dirName, so the next dialog opens there and
                    ' SaveSettings persists it.
                    LoadFilesFromFolder(dirName)
                End If
            End With
        End If
    End Sub

    Private Sub LoadFilesFromFolder(ByVal folderPath As String)
        ' Only the outermost call starts and ends the scan; the recursive calls run inside it.
        Dim isOuterCall As Boolean = Not isBusy
        Try
            Try
                ProgressBar1.Visible = True
                btnStop.Enabled = True
                isBusy = True
                isCancelled = False

                ' Get files from current directory
                filter = TextBox2.Text

                ' The TextBox2 value is used as a Directory.GetFiles search pattern, for example
                ' *.mid, and matches only this folder's own files.
                addFiles(Directory.GetFiles(folderPath, filter))

                ' Recurse into subdirectories
                Dim dir As String
                For Each dir In Directory.GetDirectories(folderPath)
                    ' DoEvents between subfolders lets btnStop or a close request set isCancelled
                    ' while the scan runs on the UI thread.
                    Application.DoEvents()
                    If isCancelled Then
                        Exit For
                    End If

                    LoadFilesFromFolder(dir)
                Next
            Catch ex As Exception
            End Try

        Finally
            ' Only the outermost call clears the progress bar, the stop button and isBusy, because
            ' inner calls found isBusy already True.
            If isOuterCall Then
                ProgressBar1.Visible = False
                btnStop.Enabled = False
                isBusy = False
            End If
        End Try


    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        callWebsite("https://author.example/midview.html")
    End Sub

    Private Sub callWebsite(ByVal Url As String)
        Try
            ' A URL passed to Process.Start opens in the default browser; failure is reported
            ' rather than thrown.
            Process.Start(Url)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Could not open website", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        If MessageBox.Show("Do you want to exit the application?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Settings are saved before Application.Exit so the folder and filter survive even if
            ' closing is not completed normally.
            SaveSettings()
            Application.Exit()
        End If
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        isCancelled = True
        ' After isCancelled is set the scan stops at its next check; the progress bar and button
        ' are hidden here without waiting for that.
        If isProcessed = True Then
            btnStop.Enabled = False
        End If

        ProgressBar1.Visible = False
        btnStop.Enabled = False

    End Sub

    Private Sub lstFiles_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstFiles.MouseDoubleClick
        If lstFiles.Items.Count <> 0 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The +1 matches the 1-based layout of filePaths. The file opens with the
                ' program Windows associates with it.
                Dim filePath As String = filePaths(lstFiles.SelectedIndex + 1)
                Process.Start(filePath)
            End If
        End If
    End Sub

    Private Sub lstFiles_MouseMove(sender As Object, e As MouseEventArgs) Handles lstFiles.MouseMove
        ' IndexFromPoint returns NoMatches when the pointer is below the last item, and the count
        ' check guards index bounds.
        Dim nIndex As Integer = lstFiles.IndexFromPoint(e.Location)

        If nIndex <> ListBox.NoMatches Then
            If nIndex < lstFiles.Items.Count Then
                ' The tooltip is replaced only when the hovered file's folder differs, so it is
                ' not reset on every mouse move over the same item.
                If ToolTip1.GetToolTip(lstFiles) <> fileFolders(nIndex + 1) Then
                    ToolTip1.SetToolTip(lstFiles, fileFolders(nIndex + 1))
                End If
            End If
        End If
    End Sub

    Private Sub lstFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFiles.SelectedIndexChanged
        ' Every selection change, by mouse or keyboard, triggers playback, while PlaySelectedFile
        ' ignores it when busy or the list is empty.
        PlaySelectedFile()
    End Sub


    Private Sub HandleImageLoadError(ByVal filePath As String, ByVal ex As Exception)
        ' The failing path is shown in the status bar and the exception text in a message box.
        ToolStripStatusLabel1.Text = "Error loading image: " & filePath
        MessageBox.Show("Error loading image: " & ex.Message)
    End Sub

End Class
