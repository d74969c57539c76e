''' <summary>
''' Holds state shared with StartProcessing: Player plays each opened file, XmFileData keeps its
''' bytes, and isMod marks module files, which also load into BassMOD with the flags ORed below.
''' </summary>
Module Module2
    Public Player As New WMPLib.WindowsMediaPlayer
    Public filename As String
    Public XmFileData() As Byte = Nothing
    Public numVOC As Integer
    Public numAIF As Integer
    Public numEcho As Integer
    Public isMod As Boolean
    Friend Structure BASSMOD_CONSTANTS
        Public Const BASS_MUSIC_LOOP As Integer = &H4
        Public Const BASS_MUSIC_RAMPS As Integer = &H2
        Public Const BASS_MUSIC_SURROUND As Integer = &H200
        Public Const BASS_MUSIC_CALCLEN As Integer = 8192
        Public Const BASS_SYNC_END As Integer = &H2
    End Structure
End Module
