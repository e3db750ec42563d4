' Reads a DirectSound capture buffer in two halves. RecordStart starts capture, a worker in
' Process_HandleCaptureBufferEvent waits on areBufferEvent and passes each completed half to
' listeners through GotWavData, and RecordStop stops capture, delivers the partly filled half and
' aborts the worker. The buffer, its description, the event and the thread must be assigned before
' RecordStart is called.
Imports System.Data.OleDb

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports Http_Listener
Imports System.Management
Imports System.Drawing.Drawing2D
Imports System.Type
Imports System.Math
Imports System.Threading
Imports System.Runtime.InteropServices


Public Class audio
    Private dsCapture As Microsoft.DirectX.DirectSound.Capture
    Private dsCaptureBuffer As Microsoft.DirectX.DirectSound.CaptureBuffer
    Private dsCaptureBufferDescription As Microsoft.DirectX.DirectSound.CaptureBufferDescription
    Private dsBufferPositionNotify() As Microsoft.DirectX.DirectSound.BufferPositionNotify
    Private dsNotify As Microsoft.DirectX.DirectSound.Notify
    Private areBufferEvent As System.Threading.AutoResetEvent
    Private tCaptureBufferEvent As System.Threading.Thread
    Private bDisposed As Boolean
    Private intWavBytesWritten As Integer

    ''' <summary>
    ''' bLooping goes straight to Start; True makes capture wrap around the buffer instead of
    ''' stopping at its end.
    ''' </summary>
    Public Sub RecordStart(Optional ByVal bLooping As Boolean = False)
        dsCaptureBuffer.Start(bLooping)
    End Sub

    Public Sub RecordStop()
        Dim nCurrentReadPosition As Integer
        Dim nCurrentWritePosition As Integer

        ' Capture is stopped before the position is read, so the write position no longer moves.
        dsCaptureBuffer.Stop()

        Try
            Dim MemoryAudData As New System.IO.MemoryStream()

            If (Not bDisposed) Then

                dsCaptureBuffer.GetCurrentPosition(nCurrentReadPosition, nCurrentWritePosition)

                ' The first half ends at BufferBytes/2 - 1, so with 8000 bytes at 3999. A write
                ' position past it means the second half, from 4000, is being filled.
                If nCurrentWritePosition > (dsCaptureBufferDescription.BufferBytes / 2.0 - 1.0) Then
                    ' Reads only the filled part of the second half: with 8000 bytes and the write
                    ' position at 5200, it reads 1200 bytes from offset 4000.
                    dsCaptureBuffer.Read(dsCaptureBufferDescription.BufferBytes / 2.0, MemoryAudData, nCurrentWritePosition - (dsCaptureBufferDescription.BufferBytes / 2.0), 0)
                Else
                    ' In the first half, the bytes from 0 up to the write position are read: at
                    ' 2500, bytes 0 to 2499.
                    dsCaptureBuffer.Read(0, MemoryAudData, nCurrentWritePosition, Microsoft.DirectX.DirectSound.LockFlag.None)
                End If

                RaiseEvent GotWavData(MemoryAudData)

            End If

            ' The worker is aborted after the final read, and its ThreadAbortException handler
            ' ends it quietly.
            If Not tCaptureBufferEvent Is Nothing AndAlso tCaptureBufferEvent.IsAlive Then tCaptureBufferEvent.Abort()
            tCaptureBufferEvent = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Untyped, so the value is held as Object and converted to Integer on Set.
    ''' </summary>
    Public Property WavBytesWritten()
        Get
            Return intWavBytesWritten
        End Get

        Set(ByVal Value)
            intWavBytesWritten = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads dsCaptureBufferDescription, so that field must be assigned first.
    ''' </summary>
    Public ReadOnly Property GetWaveFormat() As Microsoft.DirectX.DirectSound.WaveFormat
        Get
            Return dsCaptureBufferDescription.Format
        End Get
    End Property

    ''' <summary>
    ''' Runs on its own thread. Each wake-up reads the half the writer has just left, which is
    ''' BufferBytes/2 bytes.
    ''' </summary>
    Private Sub Process_HandleCaptureBufferEvent()
        Dim nCurrentReadPosition As Integer
        Dim nCurrentWritePosition As Integer

        Try
            While (Not bDisposed)
                ' Blocks until something sets areBufferEvent; the loop only exits after bDisposed
                ' becomes True.
                areBufferEvent.WaitOne()

                If (Not bDisposed) Then

                    Dim MemoryAudData As New System.IO.MemoryStream()

                    dsCaptureBuffer.GetCurrentPosition(nCurrentReadPosition, nCurrentWritePosition)

                    ' The half not being written is read: with 8000 bytes and the writer at 5000,
                    ' bytes 0 to 3999 are read; with it at 1000, bytes 4000 to 7999.
                    If nCurrentWritePosition > (dsCaptureBufferDescription.BufferBytes / 2.0 - 1.0) Then
                        dsCaptureBuffer.Read(0, MemoryAudData, dsCaptureBufferDescription.BufferBytes / 2.0, Microsoft.DirectX.DirectSound.LockFlag.None)
                    Else
                        dsCaptureBuffer.Read(dsCaptureBufferDescription.BufferBytes / 2.0, MemoryAudData, dsCaptureBufferDescription.BufferBytes / 2.0, Microsoft.DirectX.DirectSound.LockFlag.None)
                    End If
                    RaiseEvent GotWavData(MemoryAudData)
                End If
            End While
        Catch ex As System.Threading.ThreadAbortException
        End Try
    End Sub

    ''' <summary>
    ''' Each chunk arrives in a new MemoryStream. Full halves come on the worker thread; the final
    ''' partial half comes on the thread that calls RecordStop.
    ''' </summary>
    Public Event GotWavData(ByVal data As System.IO.MemoryStream)


End Class
