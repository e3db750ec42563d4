' Stand-in for Managed DirectX's Microsoft.DirectX.DirectSound capture, which cannot be had here: a plain capture
' device. Once started, the circular buffer fills at the format's byte rate with silence, or with the samples of the
' WAV file that the environment variable VCM_CAPTURE_WAV names (so that DTMF tones can be fed to the program).
Imports System.IO

Namespace Microsoft.DirectX.DirectSound

    Public Enum WaveFormatTag As Short
        Pcm = 1
    End Enum

    Public Enum LockFlag
        None = 0
    End Enum

    Public Structure WaveFormat
        Public Property FormatTag As WaveFormatTag
        Public Property Channels As Short
        Public Property BitsPerSample As Short
        Public Property SamplesPerSecond As Integer
        Public Property BlockAlign As Short
        Public Property AverageBytesPerSecond As Integer
    End Structure

    Public Structure BufferPositionNotify
        Public Property Offset As Integer
        Public Property EventNotifyHandle As IntPtr
    End Structure

    Public Class DSoundHelper
        Public Shared ReadOnly Property DefaultCaptureDevice As Guid = Guid.Empty
    End Class

    Public Class Capture
        Public Sub New(device As Guid)
        End Sub
    End Class

    Public Class CaptureBufferDescription
        Public Property BufferBytes As Integer
        Public Property Format As WaveFormat
    End Class

    Public Class CaptureBuffer
        Implements IDisposable
        Private ReadOnly size As Integer, format As WaveFormat, source As Byte()
        Private started As DateTime, running As Boolean, stopped As Long

        Public Sub New(desc As CaptureBufferDescription, device As Capture)
            size = desc.BufferBytes : format = desc.Format
            Dim wav As String = Environment.GetEnvironmentVariable("VCM_CAPTURE_WAV")
            source = New Byte() {}
            If Not String.IsNullOrEmpty(wav) AndAlso File.Exists(wav) Then
                Dim all As Byte() = File.ReadAllBytes(wav)
                source = all.Skip(Math.Min(44, all.Length)).ToArray()
            End If
        End Sub

        Public Sub Start(looping As Boolean)
            started = DateTime.Now : running = True
        End Sub

        Public Sub [Stop]()
            stopped = Total() : running = False
        End Sub

        ''' <summary>
        ''' Bytes captured since Start, delivered an eighth of a second at a time (the program's notification size); after
        ''' Stop, the count at Stop, as a real buffer keeps the position at which it stopped.
        ''' </summary>
        Private Function Total() As Long
            If Not running Then Return stopped
            Dim [step] As Integer = Math.Max(1, format.AverageBytesPerSecond \ 8 \ Math.Max(1, format.BlockAlign)) * Math.Max(1, format.BlockAlign)
            Return (CLng((DateTime.Now - started).TotalSeconds * format.AverageBytesPerSecond) \ [step]) * [step]
        End Function

        Public Sub GetCurrentPosition(ByRef capturePosition As Integer, ByRef readPosition As Integer)
            capturePosition = CInt(Total() Mod size)
            readPosition = capturePosition
        End Sub

        ''' <summary>The bytes at buffer offsets offset .. offset+count-1 as last written.</summary>
        Public Function Read(offset As Integer, returnedDataType As Type, flag As LockFlag, ParamArray ranks As Integer()) As Array
            Dim count As Integer = ranks(0), t As Long = Total(), data(count - 1) As Byte
            For i As Integer = 0 To count - 1
                Dim pos As Long = (offset + i) Mod size
                Dim abs As Long = t - 1 - ((t - 1 - pos) Mod size + size) Mod size
                data(i) = If(abs >= 0 AndAlso abs < source.Length, source(CInt(abs)), If(format.BitsPerSample = 8, CByte(128), CByte(0)))
            Next
            Return data
        End Function

        ''' <summary>The same bytes, written to a stream.</summary>
        Public Sub Read(offset As Integer, data As Stream, count As Integer, flag As LockFlag)
            Dim b As Byte() = CType(Read(offset, GetType(Byte), flag, count), Byte())
            data.Write(b, 0, b.Length)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            running = False
        End Sub
    End Class

    Public Class Notify
        Implements IDisposable

        Public Sub New(buffer As CaptureBuffer)
        End Sub

        Public Sub SetNotificationPositions(positions As BufferPositionNotify(), count As Integer)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
