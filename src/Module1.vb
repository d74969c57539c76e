Module Module1
    Sub StartProcessing(Optional ByVal chosenFile As String = Nothing)
        Dim fn As String
        ' Both engines are stopped and BassMOD is reinitialised on every call, so the previous
        ' track never keeps playing.
        Player.controls.stop()
        Un4seen.BassMOD.BassMOD.BASSMOD_MusicStop()
        Un4seen.BassMOD.BassMOD.BASSMOD_Free()
        Un4seen.BassMOD.BassMOD.BASSMOD_Init(-1, 44100, 0)
        ' A file chosen with Open is played as it is; else the list selection, which filePaths
        ' indexes one past its position.
        Dim tIndex As Integer = Form1.lstFiles.SelectedIndex + 1
        If chosenFile Is Nothing AndAlso (tIndex < 0 OrElse tIndex >= Form1.filePaths.Length) Then
            MessageBox.Show("Invalid selection.")
        Else
            fn = If(chosenFile, Form1.filePaths(tIndex))
            If My.Computer.FileSystem.FileExists(fn) = False Then
                MessageBox.Show("File Not Found: " & fn)
            Else
                ' read in the module (mod/xm) file:
                XmFileData = IO.File.ReadAllBytes(fn)
                Form1.Cursor = Cursors.WaitCursor
                Form1.ToolStripStatusLabel1.Text = ""
                ' Lets the cleared label and wait cursor repaint.
                System.Windows.Forms.Application.DoEvents()

                Dim fi As New System.IO.FileInfo(fn)
                Dim extension As String = fi.Extension.ToLower.TrimStart("."c)
                Dim fileLen As Long = fi.Length

                Form1.ToolStripStatusLabel1.Text = String.Format("{0};  {1}", fn, fileLen)
                Form1.Cursor = Cursors.Default

                Player.URL = fn
                Player.settings.volume = 25
                Player.controls.play()

                ' Module files (the Open dialog's Music Module types) also go to BassMOD, and Stop,
                ' Play, + and - then act on it.
                isMod = {"it", "mod", "s3m", "xm"}.Contains(extension)
                If Not isMod Then Exit Sub
                Form1.Button4.Enabled = True
                Form1.Button5.Enabled = True
                Un4seen.BassMOD.BassMOD.BASSMOD_MusicLoad(XmFileData, 0, XmFileData.Length, BASSMOD_CONSTANTS.BASS_MUSIC_CALCLEN Or BASSMOD_CONSTANTS.BASS_MUSIC_SURROUND Or BASSMOD_CONSTANTS.BASS_MUSIC_LOOP Or BASSMOD_CONSTANTS.BASS_MUSIC_RAMPS)
                Un4seen.BassMOD.BassMOD.BASSMOD_MusicPlay()

            End If
        End If


    End Sub

End Module
