' Stand-in for SAPI's SpeechLib (the Windows text-to-speech automation library), which cannot be had here.
' Voices are espeak-ng's English ones; Speak renders the text with espeak-ng and converts it with sox into the WAV format
' that the stream's Format.Type names (SAPI's numbering 4..39), the same samples for the same text.
Imports System.Collections
Imports System.Diagnostics
Imports System.IO

Namespace SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
    End Enum

    Public Enum SpeechStreamFileMode
        SSFMOpenForRead = 0
        SSFMOpenReadWrite = 1
        SSFMCreate = 2
        SSFMCreateForWrite = 3
    End Enum

    Public Enum SpeechAudioFormatType
        SAFTDefault = -1
        SAFT8kHz8BitMono = 4
        SAFT48kHz16BitStereo = 39
    End Enum

    Public Interface ISpeechObjectToken
        Function GetDescription(Optional Locale As Integer = 0) As String
    End Interface

    ''' <summary>An espeak-ng voice: its name is the description, its language the -v argument.</summary>
    Public Class SpObjectToken
        Implements ISpeechObjectToken
        Friend ReadOnly Name As String, Language As String

        Friend Sub New(name As String, language As String)
            Me.Name = name : Me.Language = language
        End Sub

        Public Function GetDescription(Optional Locale As Integer = 0) As String Implements ISpeechObjectToken.GetDescription
            Return Name
        End Function
    End Class

    Public Class ISpeechObjectTokens
        Implements IEnumerable
        ''' <summary>espeak-ng's English voices, asked for once.</summary>
        Private Shared ReadOnly voices As New Lazy(Of List(Of ISpeechObjectToken))(AddressOf ReadVoices)
        Private ReadOnly tokens As List(Of ISpeechObjectToken) = voices.Value

        Private Shared Function ReadVoices() As List(Of ISpeechObjectToken)
            Dim list As New List(Of ISpeechObjectToken)
            ' espeak-ng --voices prints: Pty Language Age/Gender VoiceName File Other...
            For Each line As String In SpVoice.Run("espeak-ng", "--voices").Split(ChrW(10)).Skip(1)
                Dim f As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                ' A Windows machine has a few voices, and the program keeps at most eleven: the English ones.
                If f.Length >= 4 AndAlso f(1).StartsWith("en") Then list.Add(New SpObjectToken(f(3), f(1)))
            Next
            Return list
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return tokens.Count
            End Get
        End Property

        Public Function Item(Index As Integer) As ISpeechObjectToken
            Return tokens(Index)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return tokens.GetEnumerator()
        End Function
    End Class

    Public Class SpAudioFormat
        Public Property Type As SpeechAudioFormatType = SpeechAudioFormatType.SAFTDefault
    End Class

    Public Class SpFileStream
        Public ReadOnly Property Format As New SpAudioFormat
        Friend FileName As String

        Public Sub Open(FileName As String, Optional FileMode As SpeechStreamFileMode = SpeechStreamFileMode.SSFMOpenForRead, Optional DoEvents As Boolean = False)
            Me.FileName = FileName.Replace("\", "/")
            If FileMode >= SpeechStreamFileMode.SSFMCreate Then File.Create(Me.FileName).Close()
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class SpFileStreamClass
        Inherits SpFileStream
    End Class

    Public Class SpVoice
        Public Property AudioOutputStream As SpFileStream
        ''' <summary>SAPI's rate, -10 (slow) to 10 (fast).</summary>
        Public Property Rate As Integer
        ''' <summary>SAPI's volume, 0 to 100.</summary>
        Public Property Volume As Integer = 100
        Public Property Voice As ISpeechObjectToken

        Public Function GetVoices(Optional RequiredAttributes As String = "", Optional OptionalAttributes As String = "") As ISpeechObjectTokens
            Return New ISpeechObjectTokens
        End Function

        Public Function Speak(Text As String, Optional Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
            Dim lang As String = If(TryCast(Voice, SpObjectToken)?.Language, "en")
            Dim txt As String = Path.GetTempFileName()
            File.WriteAllText(txt, Text)
            Dim args As String = String.Format("-v {0} -s {1} -a {2} -f ""{3}""", lang, CInt(175 * Math.Pow(1.1, Rate)), Volume * 2, txt)
            If AudioOutputStream Is Nothing Then
                Run("espeak-ng", args)
            Else
                Dim raw As String = txt & ".wav"
                Run("espeak-ng", args & " -w """ & raw & """")
                Dim t As Integer = AudioOutputStream.Format.Type
                Dim conv As String = ""
                If t >= 4 AndAlso t <= 39 Then
                    ' Four entries a rate: 8-bit mono, 8-bit stereo, 16-bit mono, 16-bit stereo.
                    Dim rates As Integer() = {8000, 11025, 12000, 16000, 22050, 24000, 32000, 44100, 48000}
                    conv = String.Format(" -r {0} -b {1} -c {2}", rates((t - 4) \ 4), If((t - 4) Mod 4 < 2, 8, 16), (t - 4) Mod 2 + 1)
                End If
                Run("sox", "-R """ & raw & """" & conv & " """ & AudioOutputStream.FileName & """")
                File.Delete(raw)
            End If
            File.Delete(txt)
            Return 0
        End Function

        Friend Shared Function Run(exe As String, args As String) As String
            Dim psi As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(psi)
                Dim out As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return out
            End Using
        End Function
    End Class

    Public Class SpVoiceClass
        Inherits SpVoice
    End Class

End Namespace
