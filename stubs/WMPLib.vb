' Stand-in for Windows Media Player's WMPLib, which can't be had here (a host program, not rebuilt).
' It keeps what the program sets and writes one line to standard output for each call that would
' change what is heard; it plays nothing.
Namespace WMPLib
    Public Class WindowsMediaPlayer
        Public Property URL As String = ""
        Public ReadOnly Property controls As New PlayerControls(Me)
        Public ReadOnly Property settings As New PlayerSettings()
    End Class

    Public Class PlayerControls
        Private ReadOnly player As WindowsMediaPlayer

        Friend Sub New(owner As WindowsMediaPlayer)
            player = owner
        End Sub

        Public Property Playing As Boolean

        Public Sub play()
            Playing = True
            Console.WriteLine("WMPLib play: " & player.URL)
        End Sub

        Public Sub [stop]()
            Playing = False
            Console.WriteLine("WMPLib stop")
        End Sub
    End Class

    Public Class PlayerSettings
        Private level As Integer = 50

        Public Property volume As Integer
            Get
                Return level
            End Get
            Set(value As Integer)
                level = value
                Console.WriteLine("WMPLib volume: " & value)
            End Set
        End Property
    End Class
End Namespace
