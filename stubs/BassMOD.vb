' Stand-in for the BassMOD sound library (Un4seen.BassMOD), a Windows DLL that can't be had here.
' It keeps what the program hands it (the bytes loaded, the volume) and writes one line to standard
' output for each call that would change what is heard; it renders no sound.
Namespace Un4seen.BassMOD
    <Flags>
    Public Enum BASSMusic
        BASS_MUSIC_RAMPS = &H2
        BASS_MUSIC_LOOP = &H4
        BASS_MUSIC_SURROUND = &H200
        BASS_MUSIC_CALCLEN = &H2000
    End Enum

    Public NotInheritable Class BassMOD
        Private Shared volume As Integer = 100

        Public Shared Property MusicData As Byte()
        Public Shared Property Playing As Boolean

        Public Shared Function BASSMOD_Init(device As Integer, freq As Integer, flags As Integer) As Boolean
            Return True
        End Function

        Public Shared Function BASSMOD_Free() As Boolean
            MusicData = Nothing
            Playing = False
            Return True
        End Function

        Public Shared Function BASSMOD_MusicLoad(file As Byte(), offset As Integer, length As Integer, flags As BASSMusic) As Boolean
            MusicData = file.Skip(offset).Take(length).ToArray()
            Console.WriteLine("BassMOD load: " & length & " bytes, flags " & flags)
            Return True
        End Function

        Public Shared Function BASSMOD_MusicPlay() As Boolean
            If MusicData Is Nothing Then Return False
            Playing = True
            Console.WriteLine("BassMOD play")
            Return True
        End Function

        Public Shared Function BASSMOD_MusicStop() As Boolean
            Playing = False
            Console.WriteLine("BassMOD stop")
            Return True
        End Function

        Public Shared Function BASSMOD_MusicSetPosition(pos As Integer) As Boolean
            Return MusicData IsNot Nothing
        End Function

        Public Shared Function BASSMOD_SetVolume(value As Integer) As Boolean
            volume = value
            Console.WriteLine("BassMOD volume: " & value)
            Return True
        End Function

        Public Shared Function BASSMOD_GetVolume() As Integer
            Return volume
        End Function
    End Class
End Namespace
