' Stand-in for Windows Media Player's WMPLib, which cannot be had here: a plain player with no sound that reports
' "Playing" from the moment URL is set (or play is called) until the file's length, read from its WAV header,
' has passed, and "Stopped" after that.
Imports System.IO

Namespace WMPLib

    Public Class WindowsMediaPlayer
        Private mUrl As String = ""
        Private ends As DateTime = DateTime.MinValue
        Public ReadOnly Property controls As IWMPControls
        Public ReadOnly Property settings As New IWMPSettings

        Public Sub New()
            controls = New IWMPControls(Me)
        End Sub

        ''' <summary>Setting the URL starts playback, as the real player's autoStart does.</summary>
        Public Property URL As String
            Get
                Return mUrl
            End Get
            Set(value As String)
                mUrl = value
                Play()
            End Set
        End Property

        Public ReadOnly Property status As String
            Get
                Return If(DateTime.Now < ends, "Playing", "Stopped")
            End Get
        End Property

        Friend Sub Play()
            ends = DateTime.Now.AddSeconds(Length(mUrl))
        End Sub

        Friend Sub [Stop]()
            ends = DateTime.MinValue
        End Sub

        ''' <summary>Seconds of sound in a WAV file: the data chunk's size over the byte rate; 0 for anything else.</summary>
        Friend Shared Function Length(file As String) As Double
            Try
                Using r As New BinaryReader(IO.File.OpenRead(file.Replace("\", "/")))
                    r.BaseStream.Position = 28
                    Dim byteRate As Integer = r.ReadInt32()
                    r.BaseStream.Position = 12
                    While r.BaseStream.Position + 8 <= r.BaseStream.Length
                        Dim id As String = New String(r.ReadChars(4))
                        Dim size As Integer = r.ReadInt32()
                        If id = "data" Then Return Math.Min(size, r.BaseStream.Length - r.BaseStream.Position) / byteRate
                        r.BaseStream.Position += size
                    End While
                End Using
            Catch ex As Exception
            End Try
            Return 0
        End Function
    End Class

    Public Class IWMPControls
        Private ReadOnly player As WindowsMediaPlayer

        Friend Sub New(player As WindowsMediaPlayer)
            Me.player = player
        End Sub

        Public Sub play()
            player.Play()
        End Sub

        Public Sub [stop]()
            player.Stop()
        End Sub
    End Class

    Public Class IWMPSettings
        Public Property volume As Integer = 100
    End Class

End Namespace
