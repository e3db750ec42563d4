' Runs one phone channel, using a serial modem, the default sound-capture device and a media
' player, with call queues and results kept in an OleDb database. The constructor loads the
' channel's port, device type, timing and SMS settings, sets the capture format and the serial
' link, and probes the modem. PlayVoiceCall then loops, either dialing the next outbox row and
' playing its audio file, or waiting for a ring and then answering with a reply file, a
' key-selected file, or a recording that is re-queued to a group. While a call is connected,
' WaitThread keeps draining the capture buffer into a WAV file and running Goertzel tone detection
' on each block to build DTMFlog. Outgoing calls end in a success or fail row, answered incoming
' calls in an inbox row, optionally followed by an HTTP report and a PDU-mode SMS.
Imports Microsoft.DirectX.DirectSound
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.IO
Imports System.Threading
Imports System.Net
Imports System.Web
Public Class VoiceCallClass
    ''' <summary>
    ''' One connection, built from ConStr when the instance is created and opened in the
    ''' constructor, serves every query and insert this channel makes.
    ''' </summary>
    Dim tcon1 As New OleDbConnection(ConStr)
    Dim tcom1, tcom2, tcom3 As OleDbCommand
    Dim tdr1, tdr2, tdr3 As OleDbDataReader
    ''' <summary>
    ''' Plays the outgoing or reply audio. The call loops read its status text and treat any status
    ''' containing "stop" as the end of the current file.
    ''' </summary>
    Dim wplayer As New WMPLib.WindowsMediaPlayer
    ''' <summary>
    ''' Replaced in the constructor by a newly configured SerialPort, so the settings made there are
    ''' the ones in force.
    ''' </summary>
    Dim comSerial As New System.IO.Ports.SerialPort
    Dim atccommand, s, s1, s2 As String
    ''' <summary>
    ''' InOut chooses the branch of PlayVoiceCall: "OutGoing" dials queued calls and "InComing"
    ''' waits for rings. Any other value leaves the loop doing nothing but refreshing the signal
    ''' image.
    ''' </summary>
    Dim ReplyURLStr, signal, myChannel, CPort, SCard, DType, pstat, detail, InOut As String
    ''' <summary>
    ''' Reply markers chosen by FindCommands for the device type. ConCommand shows the call is up,
    ''' DisCommand1 to DisCommand3 end it before it is up, and CondisCommand shows that a connected
    ''' call was dropped.
    ''' </summary>
    Dim ConCommand, DisCommand1, DisCommand2, DisCommand3, CondisCommand As String
    ''' <summary>
    ''' fauto, sauto, iauto and oauto are the last keys this channel used in the fail, success,
    ''' inbox and outbox tables. PlayVoiceCall sets them to -1, so the first key is the larger of 0
    ''' and FindNextNo's value.
    ''' </summary>
    Dim myno, myvol, i, j, fauto, sauto, iauto, oauto As Integer
    Dim tempstr As String
    ''' <summary>
    ''' Both arrays are replaced by Split results in the incoming branch, so the declared bounds do
    ''' not limit how many lines or fields a ring report may hold.
    ''' </summary>
    Dim lines(30) As String
    Dim words(10) As String
    Dim group, simno, pname As String
    ''' <summary>
    ''' first marks that the first of two files is playing when PlayType is set, or, on incoming
    ''' calls, that the key-selected file was already looked up. edtmf comes from settings and turns
    ''' tone capture on for outgoing calls.
    ''' </summary>
    Dim first, autoreply, forward, edtmf As Boolean
    Dim forwardprior As Integer
    ''' <summary>
    ''' ddelay and pdelay hold seconds and are compared with elapsed call time: ddelay limits
    ''' ringing before connect, pdelay limits playback after it. indelay is turned into milliseconds
    ''' in the constructor.
    ''' </summary>
    Dim ddelay, pdelay, indelay, recordpath, forwardchannel As String

    ''' <summary>
    ''' fsWav, bwWav, msBuffer and tAudioMeter serve WriteHeader and WriteWavData, the AudioFile
    ''' event path. The m-prefixed fields below serve the DirectSound capture used during calls.
    ''' </summary>
    Dim fsWav As FileStream = Nothing
    Dim bwWav As BinaryWriter = Nothing
    Dim msBuffer As MemoryStream
    Dim bRecording As Boolean = False
    Dim tAudioMeter As Thread

    Dim WithEvents AudioFile As audio
    ''' <summary>
    ''' The capture buffer holds this many notify-sized blocks; CreateCaptureBuffer turns this into
    ''' a byte size.
    ''' </summary>
    Private Const NUMBER_RECORD_NOTIFICATIONS As Integer = 16
    ''' <summary>
    ''' Keeps WaitThread polling. The call loop clears it and then joins the thread before it drains
    ''' the last bytes itself.
    ''' </summary>
    Private mbCapturing As Boolean = False
    Private miNotifySize As Integer = 0
    Private miCaptureBufferSize As Integer = 0
    ''' <summary>
    ''' Position of the next unread byte in the circular capture buffer. It is reset to 0 whenever a
    ''' new buffer is made.
    ''' </summary>
    Private miNextCaptureOffset As Integer = 0
    ''' <summary>
    ''' Bytes written to the current WAV file, later patched into its header as the data length.
    ''' </summary>
    Private miSampleCount As Integer = 0
    Private mbRecording As Boolean
    Private msFileName As String
    Private mthrNotifyThread As Thread
    Private mthrNotificationEvent As AutoResetEvent
    Private mbwWriter As BinaryWriter
    Private mfsWaveFile As FileStream
    Private mappNotify As Microsoft.DirectX.DirectSound.Notify
    Private mappBuffer As CaptureBuffer
    Private mwvfInputFormat As Microsoft.DirectX.DirectSound.WaveFormat
    Private mappDevice As Capture
    ''' <summary>
    ''' Indices 0 to 17 exist. InitNotifications fills 0 to 16 and hands only the first 16 to
    ''' DirectSound.
    ''' </summary>
    Private mdsPositionNotify(NUMBER_RECORD_NOTIFICATIONS + 1) As BufferPositionNotify

    Dim webreq As System.Net.WebRequest
    Dim response As HttpWebResponse
    Dim st As System.IO.Stream
    Dim sr As System.IO.StreamReader
    Dim newurl, answer As String
    ''' <summary>
    ''' delim is the Goertzel level in decibels that a tone must exceed. invts is the least number
    ''' of milliseconds between two accepted keys, copied into ts at each check.
    ''' </summary>
    Dim delim, ts, invts As Integer
    Dim diff As System.TimeSpan
    ''' <summary>
    ''' The four low and then the four high DTMF tone frequencies in hertz. The ascending order
    ''' matters: RecordCapturedData collects detected tones in this order, so a valid key always
    ''' arrives as a low tone followed by a high one.
    ''' </summary>
    Private freqArray() As Double = {697, 770, 852, 941, 1209, 1336, 1477, 1633}
    ''' <summary>
    ''' Must equal the capture rate set in the constructor, or each Goertzel coefficient would be
    ''' computed for the wrong frequency.
    ''' </summary>
    Dim samplerate As Integer
    ''' <summary>
    ''' lasttime is when the last key was accepted. It starts at construction time, so a first key
    ''' is accepted only invts milliseconds after that.
    ''' </summary>
    Dim currenttime, lasttime As DateTime
    Dim mygroup As String
    ''' <summary>
    ''' DTMFlog gathers the keys of the current call as text, such as "12#". It is reset at the
    ''' start of each call and sent with the result rows and reports.
    ''' </summary>
    Dim daudiopath, DTMFlog As String
    ''' <summary>
    ''' Set on the capture thread whenever a key is accepted, and read by the incoming reply loop to
    ''' decide when to look up a key-selected file.
    ''' </summary>
    Dim recdtmf As Boolean
    Dim smstext As String
    ''' <summary>
    ''' Loads this channel's settings and opens its modem. The order matters: portsetting must be
    ''' read before FindCommands, which switches on DType, and the serial setup needs CPort.
    ''' Database and port errors are not caught here, so a port that fails to open makes
    ''' construction throw.
    ''' </summary>
    Public Sub New(ByRef Channel As String, ByVal no As Integer, ByVal vol As Integer)
        Dim pstr1 As String
        lasttime = Now
        DTMFlog = ""
        If tcon1.State = ConnectionState.Closed Then tcon1.Open()

        myChannel = Channel
        myno = no
        myvol = vol
        ' Only the first matching row is read. With no row, CPort, SCard, DType and InOut stay
        ' Nothing.
        tcom1 = New OleDbCommand("select * from portsetting where channel=? ", tcon1)
        tcom1.Parameters.AddWithValue("@channel", If(myChannel, ""))
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read Then
            CPort = tdr1.Item("ComPort")
            SCard = tdr1.Item("SoundCard")
            DType = tdr1.Item("DeviceType")
            InOut = tdr1.Item("Inorout")
        End If
        tdr1.Close()

        FindCommands()
        ' Only the first settings row is used. A blank column leaves its field at the earlier
        ' value, except DefAudio and PlayType, which are then set to empty.
        tcom1 = New OleDbCommand("select * from settings ", tcon1)
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read Then
            If tdr1.Item("dialdelay").ToString <> "" Then ddelay = tdr1.Item("dialdelay")
            If tdr1.Item("defaultfile").ToString <> "" Then DefAudio = tdr1.Item("defaultfile") Else DefAudio = ""
            If tdr1.Item("PlayType").ToString <> "" Then PlayType = tdr1.Item("PlayType") Else PlayType = ""
            If tdr1.Item("playdelay").ToString <> "" Then pdelay = tdr1.Item("playdelay")
            If tdr1.Item("indelay").ToString <> "" Then indelay = tdr1.Item("indelay")
            If tdr1.Item("enabledtmf").ToString <> "" Then edtmf = tdr1.Item("enabledtmf")

            If tdr1.Item("dtmfthresold").ToString <> "" Then delim = tdr1.Item("dtmfthresold")
            If tdr1.Item("dtmfinterval").ToString <> "" Then invts = tdr1.Item("dtmfinterval")
        End If
        tdr1.Close()
        tcom1 = New OleDbCommand("select * from replytable", tcon1)
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read Then
            ReplyURLStr = tdr1.Item("replyurlstr")

        End If
        tdr1.Close()
        smstext = ""
        ' The channel's own smssettings row takes priority, and the 'Default' row is read only
        ' when the channel has no row. An empty smstext in the chosen row means no SMS follows
        ' successful calls.
        tcom2 = New OleDbCommand("select * from smssettings where channel=? ", tcon1)
        tcom2.Parameters.AddWithValue("@channel", If(myChannel, ""))
        tdr2 = tcom2.ExecuteReader
        If tdr2.Read Then
            If tdr2.Item("smstext").ToString <> "" Then smstext = tdr2.Item("smstext")


        Else
            tdr2.Close()
            tcom1 = New OleDbCommand("select * from smssettings where channel='Default' ", tcon1)
            tdr1 = tcom1.ExecuteReader
            If tdr1.Read Then
                If tdr1.Item("smstext").ToString <> "" Then smstext = tdr1.Item("smstext")

            End If
            tdr1.Close()
        End If
        ' Stored in seconds but used by Thread.Sleep in milliseconds, so a setting of 3 becomes a
        ' 3000 ms pause after answering.
        indelay = indelay * 1000
        ' Capture uses the system default device in 8-bit mono PCM at 11025 samples per second, so
        ' one byte is one sample: BlockAlign = 8 * 1 \ 8 = 1 and AverageBytesPerSecond = 11025.
        mappDevice = New Capture(DSoundHelper.DefaultCaptureDevice)
        mwvfInputFormat.FormatTag = WaveFormatTag.Pcm
        mwvfInputFormat.Channels = 1
        mwvfInputFormat.BitsPerSample = 8
        mwvfInputFormat.SamplesPerSecond = 11025
        mwvfInputFormat.BlockAlign = CShort(mwvfInputFormat.BitsPerSample * mwvfInputFormat.Channels) \ 8
        mwvfInputFormat.AverageBytesPerSecond = mwvfInputFormat.SamplesPerSecond * mwvfInputFormat.BlockAlign
        samplerate = 11025
        comSerial = New SerialPort()

        ' 9600 baud, 8 data bits, no parity, one stop bit and RTS/CTS flow control. Commands are
        ' sent with Write plus an explicit CRLF rather than WriteLine.
        With comSerial
            .PortName = CPort
            .BaudRate = 9600
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One
            .Handshake = Handshake.RequestToSend
            .DtrEnable = True
            .RtsEnable = True
            .NewLine = vbCrLf
        End With


        comSerial.Open()
        ' A modem that does not answer "OK" to plain AT gets none of the setup commands below, but
        ' construction still continues with GetMobileno.
        s = ExecuteCommand("AT")
        If s.Contains("OK") Then
            s1 = ExecuteCommand("AT+CR=1")
            If s1.Contains("OK") Then

            End If
            ' Only the BSNL 3G device gets AT*ECAM=1 and the SMS setup. Its markers in
            ' FindCommands and the incoming branch both look for "*ECAV" lines.
            If DType = "BSNL 3G" Then
                s1 = ExecuteCommand("AT*ECAM=1")
                If s1.Contains("OK") Then

                End If
                ' Selects PDU mode and reads back the service center number for GetPDU. The reply
                ' is cut one character before its first comma to drop the closing quote, then the
                ' echo, prefix, line breaks and quotes are removed, so `+CSCA: "<number>",145`
                ' yields `<number>`. A reply with no comma makes Substring throw.
                s1 = ExecuteCommandSMS("AT+CMGF=0")
                If s1.Contains("OK") Then
                    s1 = ExecuteCommandSMS("AT+CSCA?")
                    SSNo = s1.Substring(0, s1.IndexOf(",") - 1)
                    SSNo = SSNo.Replace("AT+CSCA?", "")
                    SSNo = SSNo.Replace("+CSCA:", "")
                    SSNo = SSNo.Replace(vbCrLf, "")
                    SSNo = SSNo.Replace(vbCr, "")
                    SSNo = SSNo.Replace(vbLf, "")
                    SSNo = SSNo.Replace(""""c, "")
                    SSNo = Trim(SSNo)
                    s = ExecuteCommandSMS("AT+CMMS=2")
                    If s.Contains("OK") Then

                    End If
                End If

            End If
        End If
        ' Runs for every device type once the port is open, setting this channel's mobile number
        ' from the SIM.
        GetMobileno()

        ' Defaults for SendSMS: a data coding of 0 is the GSM 7-bit case in GetPDU, and a validity
        ' of &HFF is passed to the encoder unchanged.
        SendCMd = "AT+CMGS="

        DataScm = 0
        ValidPrd = &HFF
        MsgRef = 0
        StatusRep = False
        ' VoiceLog entries are inserted at the front, so each channel's log reads newest first.
        VoiceLog(myno) = VoiceLog(myno).Insert(0, CPort & " Started Successfully" & vbCrLf)
    End Sub
    
    ''' <summary>
    ''' Queries AT+CSQ and stores a signal-bar image path for this channel. The two characters after
    ''' "+CSQ: " are compared as numbers: "17" from "+CSQ: 17,99" falls in 15 to 21 and selects
    ''' image 3, and values above 28 select image 5. A reply without OK selects image 0. Any
    ''' exception, such as a value that is not numeric, is swallowed, which leaves the earlier path
    ''' in place and skips the final 200 ms pause.
    ''' </summary>
    Public Sub GetSignal()
        Try
            s2 = ExecuteCommand("AT+CSQ")
            If s2.Contains("OK") Then
                signal = s2

                If signal.Contains("+CSQ") Then
                    signal = signal.Substring(signal.IndexOf("+CSQ: ") + 6, 2)
                End If
                If ((signal <= 0)) = True Then
                    ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_0.png"
                End If
                If (signal > 0 And signal <= 7) = True Then
                    ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_1.png"
                End If
                If (signal > 7 And signal <= 14) = True Then
                    ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_2.png"
                End If
                If (signal > 14 And signal <= 21) = True Then
                    ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_3.png"
                End If
                If (signal > 21 And signal <= 28) = True Then
                    ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_4.png"
                End If
                If ((signal > 28)) = True Then
                    ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_5.png"
                End If
            Else
                ObjPBSignal(myno) = AppPath & "\Resources\Signal_strength_0.png"
            End If
            ' PictureBox.Load reads the picture natively, so the path takes the system's separator.
            ObjPBSignal(myno) = ObjPBSignal(myno).Replace("\", IO.Path.DirectorySeparatorChar)
            Thread.Sleep(200)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads the subscriber identity with AT+CIMI, removes the echo, "OK", colons and line breaks,
    ''' and looks the remaining text up in MapSimNo's IMEI column to find this channel's mobile
    ''' number. An unknown identity sets ObjMobNo(myno) to Nothing, while a reply without OK leaves
    ''' it unchanged. Database errors here are not caught.
    ''' </summary>
    Public Sub GetMobileno()
        s2 = ExecuteCommand("AT+CIMI")
        If s2.Contains("OK") Then
            simno = s2
            simno = simno.Replace("OK", "")
            simno = simno.Replace("AT+CIMI", "")
            simno = simno.Replace(":", "")
            simno = simno.Replace(vbCr, "")
            simno = simno.Replace(vbLf, "")
            simno = simno.Replace(vbCrLf, "")
            simno = Trim(simno)
            tcom1 = New OleDbCommand("SELECT MobileNo FROM MapSimNo where IMEI = ?", tcon1)
            tcom1.Parameters.AddWithValue("@imei", simno)
            tdr1 = tcom1.ExecuteReader
            If tdr1.Read = True Then
                ObjMobNo(myno) = tdr1.GetValue(0)
            Else
                ObjMobNo(myno) = Nothing
            End If
            tdr1.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Chooses the reply substrings that PlayVoiceCall looks for in the collected modem output. For
    ''' VISIONTEK GSM the connect marker is plain "OK", and for BSNL 3G the markers are exact *ECAV
    ''' status lines. A DType not listed here leaves all five fields unset.
    ''' </summary>
    Public Sub FindCommands()
        If DType = "Nokia GSM" Then
            ConCommand = "SYNC"
            DisCommand1 = "BUSY"
            DisCommand2 = "NO ANSWER"
            DisCommand3 = "NO CARRIER"
            CondisCommand = "NO CARRIER"
        ElseIf DType = "Nokia Bluetooth Modem" Then
            ConCommand = "CR"
            DisCommand1 = "BUSY"
            DisCommand2 = "NO CARRIER"
            DisCommand3 = "NO ANSWER"
            CondisCommand = "NO CARRIER"
        ElseIf DType = "VISIONTEK 3G" Then
            ConCommand = "CONNECT"
            DisCommand1 = "CALL_END"
            DisCommand2 = "CALL_END"
            DisCommand3 = "CALL_END"
            CondisCommand = "CALL_END"
        ElseIf DType = "VISIONTEK GSM" Then
            ConCommand = "OK"
            DisCommand1 = "NO ANSWER"
            DisCommand2 = "NO CARRIER"
            DisCommand3 = "NO CARRIER"
            CondisCommand = "CALL_END"
        ElseIf DType = "BSNL 3G" Then
            ConCommand = "*ECAV: 1,3,1"
            DisCommand1 = "BUSY"
            DisCommand2 = "NO CARRIER"
            DisCommand3 = "NO CARRIER"
            CondisCommand = "*ECAV: 1,0,1,08,016"
        End If

    End Sub
    ''' <summary>
    ''' Runs this channel until Voiceflag(myno) is True, handling one call per pass of the Do loop.
    ''' Each pass refreshes the signal image and then either handles the top outbox row or blocks
    ''' until a ring arrives. A call is driven by polling: modem output is appended to s1 and tested
    ''' for markers, the player's status is read, and elapsed seconds are compared with ddelay or
    ''' pdelay. Exceptions are logged and the loop carries on.
    ''' </summary>
    Public Sub PlayVoiceCall()
        Dim sno, autono As Integer
        Dim startcall, endcall, playbegin As DateTime
        Dim clsetup, clduration, secs As Integer
        Dim mobileno, paudiopath, cname, cchannel, [cdate] As String
        Dim cpriorty, cmsgid As Integer
        Dim callstart, callcomplete, forwardstart As Boolean
        ' Reset on each run, so key numbering starts again from FindNextNo's value whenever the
        ' loop is restarted.
        fauto = -1
        sauto = -1
        iauto = -1
        oauto = -1
        Dim cmdstr As String

        Do 'Main Loop
            Try
                GetSignal()
                If InOut = "OutGoing" Then
                    mobileno = ""
                    ' Rows for this channel or for 'Any', highest priority first and lowest autono
                    ' first within a priority. Only the first row is taken; with none, mobileno
                    ' stays empty and the pass only sleeps.
                    tcom1 = New OleDbCommand("select * from outbox where (channel='" & myChannel & "' or channel='Any') order by priority desc,autono ", tcon1)
                    tdr1 = tcom1.ExecuteReader
                    While tdr1.Read
                        autono = tdr1.Item("autono")
                        mobileno = tdr1.Item("mobileno")
                        cname = tdr1.Item("personname")
                        paudiopath = tdr1.Item("audiopath")
                        cchannel = tdr1.Item("channel")
                        [cdate] = tdr1.Item("CreatedDttm")
                        cpriorty = tdr1.Item("Priority")
                        cmsgid = tdr1.Item("messageid")
                        Exit While
                    End While
                    tdr1.Close()
                    GetSignal()
                    If mobileno <> "" Then
                        GetSignal()
                        DTMFlog = ""
                        first = False
                        MobNo(myno) = mobileno
                        ' Only the file name after the last backslash is shown. A path without a
                        ' backslash is shown whole, since LastIndexOf gives -1 and Substring then
                        ' starts at 0.
                        AFile(myno) = paudiopath.Substring(paudiopath.LastIndexOf("\") + 1)
                        ' ATDT with a trailing semicolon asks the modem for a voice call rather
                        ' than a data connection.
                        cmdstr = "ATDT " & mobileno & ";"
                        s = ExecuteCommand(cmdstr)
                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Command  : " & cmdstr & " Reply : " & s & vbCrLf)
                        ' The VISIONTEK GSM device goes straight into call monitoring. The other
                        ' devices first wait for OK to the dial command, in the Else branch below.
                        If DType = "VISIONTEK GSM" Then
                            Status(myno) = "Dialing"
                            Durtn(myno) = 0
                            callcomplete = False
                            startcall = Now
                            s1 = ""
                            callstart = False
                            ' Each 200 ms pass tests the collected output s1 in a fixed order: the
                            ' connect marker, then the failure markers, then the ringing timeout.
                            ' s1 is never trimmed, so a marker seen once stays seen, and after
                            ' connect only the connected branch runs.
                            While True
                                Application.DoEvents()
                                s1 = s1 & comSerial.ReadExisting
                                If s1.Contains(ConCommand) Then
                                    pstat = wplayer.status
                                    ' Playback has ended. If PlayType is set and the first file
                                    ' just finished, the second file is loaded and the call goes
                                    ' on: "Before" plays DefAudio and then the message, "After"
                                    ' plays the message and then DefAudio. The call is hung up as
                                    ' complete only when the last file stops.
                                    If callstart And pstat.ToLower.Contains("stop") Then
                                        If PlayType <> "" And first = True Then
                                            If PlayType = "Before" Then
                                                wplayer.URL = paudiopath
                                            ElseIf PlayType = "After" Then
                                                wplayer.URL = DefAudio
                                            End If
                                            first = False
                                            Continue While
                                        End If
                                        Status(myno) = "Success"
                                        callcomplete = True
                                        ' callcomplete True marks that the whole message was
                                        ' played. The two other success exits below leave it
                                        ' False.
                                        s = ExecuteCommand("AT+CHUP")
                                        endcall = Now
                                        ' Setup time counts from dialing, while secs below counts
                                        ' from the start of playback.
                                        clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                        wplayer.controls.stop()
                                        If edtmf Then
                                            ' Capture is stopped and the last captured bytes are
                                            ' drained into the file before the sizes are patched,
                                            ' or they would be missing from both the data and the
                                            ' counts. The WaitThread loop is ended and waited for
                                            ' first, so no other thread reads or writes meanwhile.
                                            mappBuffer.Stop()
                                            mbCapturing = False
                                            mthrNotifyThread.Join()
                                            RecordCapturedData()
                                            ' Offset 4 holds the RIFF size, which is the file
                                            ' length minus 8, that is the data bytes plus 36.
                                            ' Offset 40 holds the data length. One second of
                                            ' capture, 11025 bytes, writes 11061 and 11025.
                                            mbwWriter.Seek(4, SeekOrigin.Begin)
                                            mbwWriter.Write(miSampleCount + 36)
                                            mbwWriter.Seek(40, SeekOrigin.Begin)
                                            mbwWriter.Write(miSampleCount)
                                            mbwWriter.Close()
                                            mfsWaveFile.Close()
                                            mbwWriter = Nothing
                                            mfsWaveFile = Nothing
                                            mbCapturing = False
                                        End If
                                        secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                        Durtn(myno) = secs
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s & " In Success Entry " & vbCrLf)
                                        detail = ExecuteCommand("AT+CEER")
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                        ' The key is one past the table's highest, or past this
                                        ' channel's last key (-1 before the first) when that is
                                        ' higher. fauto, iauto and oauto follow the same rule.
                                        sauto = Math.Max(sauto + 1, FindNextNo("success"))
                                        ' OleDb binds ? markers by position. The inline numbers
                                        ' and literals fill the fixed columns, and
                                        ' AddTextParameters fills the seven ? markers in this
                                        ' order: mobileno, cname, cchannel, myChannel, cdate,
                                        ' detail and DTMFlog. Adding a column means changing both.
                                        tcom2 = New OleDbCommand("insert into success values(" & sauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & "," & secs & "," & callcomplete & ",'CALL_END',?," & cmsgid & ",?)", tcon1)
                                        AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail, DTMFlog)

                                        tcom2.ExecuteNonQuery()
                                        ' The outbox row is removed only after the result row is
                                        ' inserted, so a failed insert leaves the call queued, and
                                        ' the next pass picks it up again.
                                        tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                        AddTextParameters(tcom3, cchannel, mobileno)
                                        tcom3.ExecuteNonQuery()
                                        ' Rows queued with messageid 0, as the forward branch
                                        ' below does, get no HTTP report.
                                        If cmsgid <> 0 Then
                                            SendReply(cmsgid, "Success", clsetup, secs, callcomplete, "CALL_END", detail, myChannel, DTMFlog)
                                        End If
                                        ' The follow-up SMS goes to the called number on the same
                                        ' modem, after the hang-up.
                                        If smstext <> "" Then
                                            SendSMS(mobileno)
                                        End If
                                        Exit While
                                    ElseIf s1.Contains(CondisCommand) Then
                                        Status(myno) = "Success"
                                        endcall = Now
                                        clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                        wplayer.controls.stop()
                                        If edtmf Then
                                            mappBuffer.Stop()
                                            mbCapturing = False
                                            mthrNotifyThread.Join()
                                            RecordCapturedData()
                                            mbwWriter.Seek(4, SeekOrigin.Begin)
                                            mbwWriter.Write(miSampleCount + 36)
                                            mbwWriter.Seek(40, SeekOrigin.Begin)
                                            mbwWriter.Write(miSampleCount)
                                            mbwWriter.Close()
                                            mfsWaveFile.Close()
                                            mbwWriter = Nothing
                                            mfsWaveFile = Nothing
                                            mbCapturing = False
                                        End If
                                        secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                        Durtn(myno) = secs
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Success Entry " & vbCrLf)
                                        detail = ExecuteCommand("AT+CEER")
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                        sauto = Math.Max(sauto + 1, FindNextNo("success"))
                                        tcom2 = New OleDbCommand("insert into success values(" & sauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & "," & secs & "," & callcomplete & ",'CALL_END',?," & cmsgid & ",?)", tcon1)
                                        AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail, DTMFlog)

                                        tcom2.ExecuteNonQuery()
                                        tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                        AddTextParameters(tcom3, cchannel, mobileno)
                                        tcom3.ExecuteNonQuery()
                                        If cmsgid <> 0 Then
                                            SendReply(cmsgid, "Success", clsetup, secs, callcomplete, "CALL_END", detail, myChannel, DTMFlog)
                                        End If
                                        If smstext <> "" Then
                                            SendSMS(mobileno)
                                        End If
                                        Exit While
                                    Else
                                        Application.DoEvents()
                                        Status(myno) = "Connected"
                                        Durtn(myno) = 0
                                        ' Runs on the first pass after connect only. It loads the
                                        ' file chosen by PlayType, starts playback and, when edtmf
                                        ' is set, opens a new WAV file and starts capture.
                                        ' playbegin is set here, so pdelay and the reported
                                        ' duration both count from the start of playback.
                                        If callstart = False Then
                                            If PlayType = "" Then
                                                wplayer.URL = paudiopath
                                            ElseIf PlayType = "Before" Then
                                                wplayer.URL = DefAudio
                                                first = True
                                            ElseIf PlayType = "After" Then
                                                wplayer.URL = paudiopath
                                                first = True
                                            End If
                                            playbegin = Now
                                            wplayer.controls.play()
                                            wplayer.settings.volume = myvol
                                            callstart = True
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Playing File : " & paudiopath & vbCrLf)
                                            If edtmf Then
                                                ' The name is the number plus the current time, with
                                                ' '/', ':' and spaces turned into '_', so the date
                                                ' text formatted by the culture still gives a valid
                                                ' file name.
                                                msFileName = AppPath & "\DTMFFiles\" & mobileno & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
                                                ' CreateRIFF must run first, because
                                                ' CreateCaptureBuffer starts WaitThread, which
                                                ' writes through mbwWriter as soon as data arrives.
                                                ' Start(True) makes capture loop round the circular
                                                ' buffer continuously.
                                                CreateRIFF()
                                                CreateCaptureBuffer()
                                                mappBuffer.Start(True)
                                            End If

                                        End If
                                        endcall = Now
                                        secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                        Durtn(myno) = secs
                                        ' Playback time limit: after pdelay seconds the call is
                                        ' ended as a success with callcomplete False. With pdelay
                                        ' 30, a 45-second file is cut off at 30 s.
                                        If secs >= pdelay Then
                                            Status(myno) = "Success"
                                            s = ExecuteCommand("AT+CHUP")
                                            endcall = Now
                                            wplayer.controls.stop()
                                            If edtmf Then
                                                mappBuffer.Stop()
                                                mbCapturing = False
                                                mthrNotifyThread.Join()
                                                RecordCapturedData()
                                                mbwWriter.Seek(4, SeekOrigin.Begin)
                                                mbwWriter.Write(miSampleCount + 36)
                                                mbwWriter.Seek(40, SeekOrigin.Begin)
                                                mbwWriter.Write(miSampleCount)
                                                mbwWriter.Close()
                                                mfsWaveFile.Close()
                                                mbwWriter = Nothing
                                                mfsWaveFile = Nothing
                                                mbCapturing = False
                                            End If
                                            secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                            Durtn(myno) = secs
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s & " In Success Entry " & vbCrLf)
                                            detail = ExecuteCommand("AT+CEER")
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                            sauto = Math.Max(sauto + 1, FindNextNo("success"))
                                            tcom2 = New OleDbCommand("insert into success values(" & sauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & "," & secs & "," & callcomplete & ",'CALL_END',?," & cmsgid & ",?)", tcon1)
                                            AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail, DTMFlog)

                                            tcom2.ExecuteNonQuery()
                                            tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                            AddTextParameters(tcom3, cchannel, mobileno)
                                            tcom3.ExecuteNonQuery()
                                            If cmsgid <> 0 Then
                                                SendReply(cmsgid, "Success", clsetup, secs, callcomplete, "CALL_END", detail, myChannel, DTMFlog)
                                            End If
                                            If smstext <> "" Then
                                                SendSMS(mobileno)
                                            End If
                                            Exit While
                                        End If
                                    End If
                                ElseIf s1.Contains("RING") Or s1.Contains(DisCommand1) Or s1.Contains(DisCommand2) Or s1.Contains(DisCommand3) Then
                                    Status(myno) = "Fail"
                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Fail Entry " & vbCrLf)
                                    s = ExecuteCommand("AT+CHUP")
                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Fail Entry " & vbCrLf)
                                    endcall = Now
                                    clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                    Durtn(myno) = clsetup
                                    detail = ExecuteCommand("AT+CEER")
                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                    fauto = Math.Max(fauto + 1, FindNextNo("fail"))
                                    ' The fail table has no DTMF column, so six parameters fill
                                    ' its ? markers, in the same order as for success up to
                                    ' detail.
                                    tcom2 = New OleDbCommand("insert into fail values(" & fauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & ",'CALL_END',?," & cmsgid & ")", tcon1)
                                    AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail)
                                    tcom2.ExecuteNonQuery()
                                    tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                    AddTextParameters(tcom3, cchannel, mobileno)
                                    tcom3.ExecuteNonQuery()
                                    If cmsgid <> 0 Then
                                        ' Failed calls are reported with a duration of 0 and
                                        ' callcomplete False.
                                        SendReply(cmsgid, "Fail", clsetup, 0, False, "CALL_END", detail, myChannel, DTMFlog)
                                    End If

                                    Exit While
                                Else
                                    endcall = Now
                                    clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                    Durtn(myno) = clsetup
                                    ' Ringing timeout: when ddelay seconds pass after dialing with
                                    ' no connect or failure marker, the call is hung up and logged
                                    ' as failed. With ddelay 40, a number that rings for 40 s is
                                    ' dropped.
                                    If clsetup >= ddelay Then
                                        Status(myno) = "Fail"
                                        s = ExecuteCommand("AT+CHUP")
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Fail Entry " & vbCrLf)
                                        endcall = Now
                                        clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                        Durtn(myno) = clsetup
                                        detail = ExecuteCommand("AT+CEER")
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                        fauto = Math.Max(fauto + 1, FindNextNo("fail"))
                                        tcom2 = New OleDbCommand("insert into fail values(" & fauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & ",'CALL_END',?," & cmsgid & ")", tcon1)
                                        AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail)
                                        tcom2.ExecuteNonQuery()
                                        tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                        AddTextParameters(tcom3, cchannel, mobileno)
                                        tcom3.ExecuteNonQuery()
                                        If cmsgid <> 0 Then
                                            SendReply(cmsgid, "Fail", clsetup, 0, False, "CALL_END", detail, myChannel, DTMFlog)
                                        End If
                                        Exit While
                                    End If
                                End If
                                Thread.Sleep(200)
                            End While
                            ' Voiceflag is checked only once per call, because the inner loop does
                            ' not look at it, so a stop request waits until the current call ends.
                            If Voiceflag(myno) = True Then
                                comSerial.Close()
                                Exit Sub
                            End If
                            ' Without registration, each call is followed by a one-minute pause.
                            If isRegisteredUser = False Then
                                Thread.Sleep(60000)
                            End If

                        Else

                            ' Other devices: up to ten more reads, 100 ms apart, collect the OK to
                            ' the dial command. That is about one second on top of
                            ' ExecuteCommand's own 100 ms.
                            For i = 1 To 10
                                If s.Contains("OK") Then
                                    Exit For
                                Else
                                    s = s & comSerial.ReadExisting
                                    Thread.Sleep(100)
                                End If

                            Next
                            If s.Contains("OK") Then
                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s & vbCrLf)
                                Status(myno) = "Dialing"
                                Durtn(myno) = 0
                                callcomplete = False
                                startcall = Now
                                s1 = ""
                                callstart = False
                                While True
                                    Application.DoEvents()
                                    s1 = s1 & comSerial.ReadExisting

                                    ' Same decision order as the VISIONTEK GSM loop above. Only
                                    ' the marker strings differ, through FindCommands.
                                    If s1.Contains(ConCommand) Then
                                        pstat = wplayer.status
                                        If callstart And pstat.ToLower.Contains("stop") Then
                                            If PlayType <> "" And first = True Then
                                                If PlayType = "Before" Then
                                                    wplayer.URL = paudiopath
                                                ElseIf PlayType = "After" Then
                                                    wplayer.URL = DefAudio
                                                End If
                                                first = False
                                                Continue While
                                            End If
                                            Status(myno) = "Success"
                                            callcomplete = True
                                            ' Here the hang-up reply replaces s1 itself. That
                                            ' affects only the log line below, because the loop is
                                            ' left right afterwards.
                                            s1 = ExecuteCommand("AT+CHUP")
                                            endcall = Now
                                            clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                            wplayer.controls.stop()
                                            If edtmf Then
                                                mappBuffer.Stop()
                                                mbCapturing = False
                                                mthrNotifyThread.Join()
                                                RecordCapturedData()
                                                mbwWriter.Seek(4, SeekOrigin.Begin)
                                                mbwWriter.Write(miSampleCount + 36)
                                                mbwWriter.Seek(40, SeekOrigin.Begin)
                                                mbwWriter.Write(miSampleCount)
                                                mbwWriter.Close()
                                                mfsWaveFile.Close()
                                                mbwWriter = Nothing
                                                mfsWaveFile = Nothing
                                                mbCapturing = False
                                            End If
                                            secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                            Durtn(myno) = secs
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Success Entry " & vbCrLf)
                                            detail = ExecuteCommand("AT+CEER")
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                            sauto = Math.Max(sauto + 1, FindNextNo("success"))
                                            tcom2 = New OleDbCommand("insert into success values(" & sauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & "," & secs & "," & callcomplete & ",'CALL_END',?," & cmsgid & ",?)", tcon1)
                                            AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail, DTMFlog)

                                            tcom2.ExecuteNonQuery()
                                            tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                            AddTextParameters(tcom3, cchannel, mobileno)
                                            tcom3.ExecuteNonQuery()
                                            If cmsgid <> 0 Then
                                                SendReply(cmsgid, "Success", clsetup, secs, callcomplete, "CALL_END", detail, myChannel, DTMFlog)
                                            End If
                                            If smstext <> "" Then
                                                SendSMS(mobileno)
                                            End If
                                            Exit While
                                        ElseIf s1.Contains(CondisCommand) Then
                                            Status(myno) = "Success"
                                            endcall = Now
                                            clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                            wplayer.controls.stop()
                                            If edtmf Then
                                                mappBuffer.Stop()
                                                mbCapturing = False
                                                mthrNotifyThread.Join()
                                                RecordCapturedData()
                                                mbwWriter.Seek(4, SeekOrigin.Begin)
                                                mbwWriter.Write(miSampleCount + 36)
                                                mbwWriter.Seek(40, SeekOrigin.Begin)
                                                mbwWriter.Write(miSampleCount)
                                                mbwWriter.Close()
                                                mfsWaveFile.Close()
                                                mbwWriter = Nothing
                                                mfsWaveFile = Nothing
                                                mbCapturing = False
                                            End If
                                            secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                            Durtn(myno) = secs
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Success Entry " & vbCrLf)
                                            detail = ExecuteCommand("AT+CEER")
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                            sauto = Math.Max(sauto + 1, FindNextNo("success"))
                                            tcom2 = New OleDbCommand("insert into success values(" & sauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & "," & secs & "," & callcomplete & ",'CALL_END',?," & cmsgid & ",?)", tcon1)
                                            AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail, DTMFlog)

                                            tcom2.ExecuteNonQuery()
                                            tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                            AddTextParameters(tcom3, cchannel, mobileno)
                                            tcom3.ExecuteNonQuery()
                                            If cmsgid <> 0 Then
                                                SendReply(cmsgid, "Success", clsetup, secs, callcomplete, "CALL_END", detail, myChannel, DTMFlog)
                                            End If
                                            If smstext <> "" Then
                                                SendSMS(mobileno)
                                            End If
                                            Exit While
                                        Else
                                            Application.DoEvents()
                                            Status(myno) = "Connected"
                                            Durtn(myno) = 0
                                            If callstart = False Then
                                                If PlayType = "" Then
                                                    wplayer.URL = paudiopath
                                                ElseIf PlayType = "Before" Then
                                                    wplayer.URL = DefAudio
                                                    first = True
                                                ElseIf PlayType = "After" Then
                                                    wplayer.URL = paudiopath
                                                    first = True
                                                End If
                                                playbegin = Now
                                                wplayer.controls.play()
                                                wplayer.settings.volume = myvol
                                                callstart = True
                                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Playing File : " & paudiopath & vbCrLf)

                                                ' The WAV file is started only now, at connect, so
                                                ' it holds only the answered part of the call.
                                                If edtmf Then
                                                    msFileName = AppPath & "\DTMFFiles\" & mobileno & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
                                                    CreateRIFF()
                                                    CreateCaptureBuffer()
                                                    mappBuffer.Start(True)
                                                End If

                                            End If
                                            endcall = Now
                                            secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                            Durtn(myno) = secs
                                            If secs >= pdelay Then
                                                Status(myno) = "Success"
                                                s = ExecuteCommand("AT+CHUP")
                                                endcall = Now
                                                wplayer.controls.stop()
                                                If edtmf Then
                                                    mappBuffer.Stop()
                                                    mbCapturing = False
                                                    mthrNotifyThread.Join()
                                                    RecordCapturedData()
                                                    mbwWriter.Seek(4, SeekOrigin.Begin)
                                                    mbwWriter.Write(miSampleCount + 36)
                                                    mbwWriter.Seek(40, SeekOrigin.Begin)
                                                    mbwWriter.Write(miSampleCount)
                                                    mbwWriter.Close()
                                                    mfsWaveFile.Close()
                                                    mbwWriter = Nothing
                                                    mfsWaveFile = Nothing
                                                    mbCapturing = False
                                                End If
                                                secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                                Durtn(myno) = secs
                                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s & " In Success Entry " & vbCrLf)
                                                detail = ExecuteCommand("AT+CEER")
                                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                                sauto = Math.Max(sauto + 1, FindNextNo("success"))
                                                tcom2 = New OleDbCommand("insert into success values(" & sauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & "," & secs & "," & callcomplete & ",'CALL_END',?," & cmsgid & ",?)", tcon1)
                                                AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail, DTMFlog)

                                                tcom2.ExecuteNonQuery()
                                                tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                                AddTextParameters(tcom3, cchannel, mobileno)
                                                tcom3.ExecuteNonQuery()
                                                If cmsgid <> 0 Then
                                                    SendReply(cmsgid, "Success", clsetup, secs, callcomplete, "CALL_END", detail, myChannel, DTMFlog)
                                                End If
                                                If smstext <> "" Then
                                                    SendSMS(mobileno)
                                                End If
                                                Exit While
                                            End If
                                        End If
                                    ElseIf s1.Contains("RING") Or s1.Contains(DisCommand1) Or s1.Contains(DisCommand2) Or s1.Contains(DisCommand3) Then
' Entry point for failures before connect, also reached by GoTo when the dial command got no OK.
' startcall is set before the jump, so clsetup counts from that moment.
CallFailed:                             Status(myno) = "Fail"
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Fail Entry " & vbCrLf)
                                        s = ExecuteCommand("AT+CHUP")
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Fail Entry " & vbCrLf)
                                        endcall = Now
                                        clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                        Durtn(myno) = clsetup
                                        detail = ExecuteCommand("AT+CEER")
                                        VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                        fauto = Math.Max(fauto + 1, FindNextNo("fail"))
                                        tcom2 = New OleDbCommand("insert into fail values(" & fauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & ",'CALL_END',?," & cmsgid & ")", tcon1)
                                        AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail)
                                        tcom2.ExecuteNonQuery()
                                        tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                        AddTextParameters(tcom3, cchannel, mobileno)
                                        tcom3.ExecuteNonQuery()
                                        If cmsgid <> 0 Then
                                            SendReply(cmsgid, "Fail", clsetup, 0, False, "CALL_END", detail, myChannel, DTMFlog)
                                        End If
                                        Exit While
                                    Else
                                        endcall = Now
                                        clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                        Durtn(myno) = clsetup
                                        If clsetup >= ddelay Then
                                            Status(myno) = "Fail"
                                            s = ExecuteCommand("AT+CHUP")
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " In Fail Entry " & vbCrLf)
                                            endcall = Now
                                            clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                            Durtn(myno) = clsetup
                                            detail = ExecuteCommand("AT+CEER")
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)
                                            fauto = Math.Max(fauto + 1, FindNextNo("fail"))
                                            tcom2 = New OleDbCommand("insert into fail values(" & fauto & ",?,?,'" & Rep(paudiopath) & "',?,?,?," & cpriorty & ",'" & Now & "'," & clsetup & ",'CALL_END',?," & cmsgid & ")", tcon1)
                                            AddTextParameters(tcom2, mobileno, cname, cchannel, myChannel, [cdate], detail)
                                            tcom2.ExecuteNonQuery()
                                            tcom3 = New OleDbCommand("delete from outbox where channel=? and mobileno=? and autono=" & autono, tcon1)
                                            AddTextParameters(tcom3, cchannel, mobileno)
                                            tcom3.ExecuteNonQuery()
                                            If cmsgid <> 0 Then
                                                SendReply(cmsgid, "Fail", clsetup, 0, False, "CALL_END", detail, myChannel, DTMFlog)
                                            End If
                                            Exit While
                                        End If
                                    End If
                                    Thread.Sleep(200)
                                End While
                                If Voiceflag(myno) = True Then
                                    comSerial.Close()
                                    Exit Sub
                                End If
                                If isRegisteredUser = False Then
                                    Thread.Sleep(60000)
                                End If
                            Else
                                ' Both branches do the same thing: the attempt is recorded as
                                ' failed with a setup time of about zero.
                                If s.Contains("RING") Then
                                    startcall = Now
                                    GoTo CallFailed
                                Else
                                    startcall = Now
                                    GoTo CallFailed
                                End If
                            End If

                        End If

                    End If

                ElseIf InOut = "InComing" Then
                    ' Incoming mode: the flags and DTMFlog are reset for each call, and the loop
                    ' below blocks until a ring arrives.
                    autoreply = False
                    forward = False
                    DTMFlog = ""
                    GetSignal()
                    ' Waits for output that contains both "RING" and an "*ECAV" report, checking
                    ' Voiceflag every 200 ms. s1 is not cleared first: each handled call clears it
                    ' on exit, and so does the hang-up path at the end.
                    While 1
                        s1 = s1 & comSerial.ReadExisting
                        If s1.Contains("RING") And s1.Contains("*ECAV") Then

                            tempstr = s1
                            tempstr = tempstr.Replace(vbLf, "")
                            ' Line feeds are removed and the text is split on carriage returns,
                            ' giving one array entry per reported line.
                            lines = tempstr.Split(vbCr)

                            Exit While
                        End If
                        
                        Thread.Sleep(200)
                        If Voiceflag(myno) = True Then
                            comSerial.Close()
                            Exit Sub
                        End If
                    End While

                    group = ""
                    paudiopath = ""
                    GetSignal()
                    For i = 0 To UBound(lines)
                        ' For a "*ECAV: 1,6,1" line, the sixth comma field is the caller's number;
                        ' quotes and a "+91" prefix are stripped so it matches contactmaster. Only
                        ' the first such line is used, because every path inside jumps to
                        ' AnswerOrHangUp. A line with fewer than six fields throws, and the pass
                        ' ends in the Catch.
                        If lines(i).Contains("*ECAV: 1,6,1") Then
                            words = lines(i).Split(",")
                            mobileno = words(5)
                            mobileno = mobileno.Replace("+91", "")
                            mobileno = mobileno.Replace(""""c, "")
                            tcom1 = New OleDbCommand("select * from contactmaster where mobileno=? ", tcon1)
                            tcom1.Parameters.AddWithValue("@mobileno", mobileno)
                            tdr1 = tcom1.ExecuteReader
                            If tdr1.Read Then
                                group = tdr1.Item("groupname")
                            End If
                            tdr1.Close()
                            ' The 'Anonymous' group's file is the fallback, and the caller's own
                            ' group overrides it when that group has a row. Any file found here
                            ' means auto-reply.
                            tcom2 = New OleDbCommand("select * from groupaudiofile where groupname='Anonymous' ", tcon1)
                            tdr2 = tcom2.ExecuteReader
                            If tdr2.Read Then
                                paudiopath = tdr2.Item("audiofile")
                                mygroup = "Anonymous"
                            End If
                            tdr2.Close()
                            If group <> "" Then
                                tcom2 = New OleDbCommand("select * from groupaudiofile where groupname=? ", tcon1)
                                tcom2.Parameters.AddWithValue("@groupname", group)
                                tdr2 = tcom2.ExecuteReader
                                If tdr2.Read Then
                                    paudiopath = tdr2.Item("audiofile")
                                    mygroup = group
                                End If
                                tdr2.Close()
                            End If
                            If paudiopath <> "" Then
                                autoreply = True
                                GoTo AnswerOrHangUp
                            End If

                            ' Forwarding is considered only when no reply file exists, with the
                            ' same order of Anonymous first, then the caller's group. The forward
                            ' row also gives the channel and priority for the calls queued later.
                            tcom2 = New OleDbCommand("select * from forwardgroup where groupname='Anonymous' ", tcon1)
                            tdr2 = tcom2.ExecuteReader
                            If tdr2.Read Then
                                paudiopath = tdr2.Item("audiofile")
                                forwardchannel = tdr2.Item("channel")
                                forwardprior = tdr2.Item("priority")
                            End If
                            tdr2.Close()
                            If group <> "" Then
                                tcom2 = New OleDbCommand("select * from forwardgroup where groupname=? ", tcon1)
                                tcom2.Parameters.AddWithValue("@groupname", group)
                                tdr2 = tcom2.ExecuteReader
                                If tdr2.Read Then
                                    paudiopath = tdr2.Item("audiofile")
                                    forwardchannel = tdr2.Item("channel")
                                    forwardprior = tdr2.Item("priority")
                                End If
                                tdr2.Close()
                            End If
                            If paudiopath <> "" Then
                                forward = True
                                GoTo AnswerOrHangUp
                            End If

                            GoTo AnswerOrHangUp
                        End If
                    Next
AnswerOrHangUp:
                    ' Auto-reply: answer, play the group's file, record the line into DTMFFiles
                    ' and watch for keys, until the file ends or the caller hangs up. Recording
                    ' here happens whether or not edtmf is set.
                    If autoreply Then

                        recdtmf = False
                        first = False
                        callstart = False
                        callcomplete = False
                        While True
                            startcall = Now

                            s1 = s1 & comSerial.ReadExisting

                            pstat = wplayer.status
                            ' The file finished, so this side hangs up and callcomplete is True.
                            ' This check comes before the disconnect marker, so a caller who
                            ' leaves right at the end still counts as complete.
                            If callstart And pstat.ToLower.Contains("stop") Then
                                Status(myno) = "Inbox"
                                callcomplete = True
                                s = ExecuteCommand("AT+CHUP")
                                endcall = Now
                                clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                wplayer.controls.stop()
                                secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                Durtn(myno) = secs
                                ' Unlike on outgoing calls, capture is always finished off here,
                                ' because it is always started when answering.
                                mappBuffer.Stop()
                                mbCapturing = False
                                mthrNotifyThread.Join()
                                RecordCapturedData()
                                mbwWriter.Seek(4, SeekOrigin.Begin)
                                mbwWriter.Write(miSampleCount + 36)
                                mbwWriter.Seek(40, SeekOrigin.Begin)
                                mbwWriter.Write(miSampleCount)
                                mbwWriter.Close()
                                mfsWaveFile.Close()
                                mbwWriter = Nothing
                                mfsWaveFile = Nothing
                                mbCapturing = False

                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s & " Inbox Entry " & vbCrLf)
                                detail = ExecuteCommand("AT+CEER")
                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)

                                iauto = Math.Max(iauto + 1, FindNextNo("inbox"))
                                ' inbox takes four ? values: mobileno, myChannel, detail and
                                ' DTMFlog. The source column is the literal 'AutoReply' here and
                                ' 'Forwarder' in the forward branch.
                                tcom2 = New OleDbCommand("insert into inbox values(" & iauto & ",?,'" & Rep(paudiopath) & "',?,'" & Now & "'," & secs & "," & callcomplete & ",'CALL_END',?,'AutoReply',?)", tcon1)
                                AddTextParameters(tcom2, mobileno, myChannel, detail, DTMFlog)

                                tcom2.ExecuteNonQuery()
                                s1 = ""
                                Exit While
                            ElseIf s1.Contains(CondisCommand) Then
                                Status(myno) = "Inbox"
                                endcall = Now
                                clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                wplayer.controls.stop()
                                secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                Durtn(myno) = secs

                                mappBuffer.Stop()
                                mbCapturing = False
                                mthrNotifyThread.Join()
                                RecordCapturedData()
                                mbwWriter.Seek(4, SeekOrigin.Begin)
                                mbwWriter.Write(miSampleCount + 36)
                                mbwWriter.Seek(40, SeekOrigin.Begin)
                                mbwWriter.Write(miSampleCount)
                                mbwWriter.Close()
                                mfsWaveFile.Close()
                                mbwWriter = Nothing
                                mfsWaveFile = Nothing
                                mbCapturing = False


                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " Inbox Entry " & vbCrLf)
                                detail = ExecuteCommand("AT+CEER")
                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)

                                iauto = Math.Max(iauto + 1, FindNextNo("inbox"))
                                tcom2 = New OleDbCommand("insert into inbox values(" & iauto & ",?,'" & Rep(paudiopath) & "',?,'" & Now & "'," & secs & "," & callcomplete & ",'CALL_END',?,'AutoReply',?)", tcon1)
                                AddTextParameters(tcom2, mobileno, myChannel, detail, DTMFlog)

                                tcom2.ExecuteNonQuery()

                                s1 = ""
                                Exit While
                            Else
                                Application.DoEvents()
                                ' First pass: answer with ATA, wait indelay milliseconds, then
                                ' start the reply file and the recording. Later passes skip this
                                ' because callstart is True.
                                If callstart = False Then
                                    playbegin = Now
                                    s = ExecuteCommand("ATA")
                                    Status(myno) = "Connected"
                                    Thread.Sleep(indelay)
                                    MobNo(myno) = mobileno
                                    AFile(myno) = paudiopath.Substring(paudiopath.LastIndexOf("\") + 1)
                                    wplayer.URL = paudiopath
                                    wplayer.controls.play()
                                    wplayer.settings.volume = myvol
                                    callstart = True
                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Incoming Call from Mobile: " & mobileno & vbCrLf)
                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Playing File : " & paudiopath & vbCrLf)
                                    msFileName = AppPath & "\DTMFFiles\" & mobileno & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
                                    CreateRIFF()
                                    CreateCaptureBuffer()
                                    mappBuffer.Start(True)
                                Else
                                    ' Once the capture thread has accepted a key, one lookup is
                                    ' made with the group and the keys gathered so far: a caller
                                    ' who pressed 1 gets the file stored for "1". first then
                                    ' blocks further lookups, so later keys do not change the
                                    ' file.
                                    If callstart And first = False And recdtmf Then
                                        first = True
                                        daudiopath = ""
                                        daudiopath = FindAudio(mygroup)
                                        If daudiopath <> "" Then
                                            wplayer.controls.stop()
                                            wplayer.URL = daudiopath
                                            wplayer.controls.play()
                                            wplayer.settings.volume = myvol
                                            AFile(myno) = daudiopath.Substring(daudiopath.LastIndexOf("\") + 1)
                                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Playing File : " & daudiopath & vbCrLf)

                                        End If
                                    End If

                                End If
                                endcall = Now
                                secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                Durtn(myno) = secs
                            End If

                        End While
                    ElseIf forward Then ' Forward the incoming call
                        ' Forward: answer, play the group's prompt, then record the caller into
                        ' RecordedFiles until the disconnect marker. The recording is then queued
                        ' as an outgoing call to each contact whose groupname equals the caller's
                        ' group.
                        forwardstart = False
                        While True
                            startcall = Now
                            ' After the first pass only the disconnect marker is watched. No
                            ' player-status check or time limit applies, so recording lasts until
                            ' the caller hangs up.
                            If forwardstart Then
                                s1 = s1 & comSerial.ReadExisting
                                If s1.Contains(CondisCommand) Then
                                    
                                    mappBuffer.Stop()
                                    mbCapturing = False
                                    mthrNotifyThread.Join()
                                    RecordCapturedData()
                                    mbwWriter.Seek(4, SeekOrigin.Begin)
                                    mbwWriter.Write(miSampleCount + 36)
                                    mbwWriter.Seek(40, SeekOrigin.Begin)
                                    mbwWriter.Write(miSampleCount)
                                    mbwWriter.Close()
                                    mfsWaveFile.Close()
                                    mbwWriter = Nothing
                                    mfsWaveFile = Nothing
                                    mbCapturing = False

                                    Status(myno) = "Inbox - Forward"
                                    endcall = Now
                                    clsetup = DateDiff(DateInterval.Second, startcall, endcall)
                                    wplayer.controls.stop()
                                    secs = DateDiff(DateInterval.Second, playbegin, endcall)
                                    Durtn(myno) = secs

                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & s1 & " Inbox Entry " & vbCrLf)
                                    detail = ExecuteCommand("AT+CEER")
                                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Reply : " & detail & vbCrLf)

                                    iauto = Math.Max(iauto + 1, FindNextNo("inbox"))
                                    tcom2 = New OleDbCommand("insert into inbox values(" & iauto & ",?,'" & Rep(paudiopath) & "',?,'" & Now & "'," & secs & "," & callcomplete & ",'CALL_END',?,'Forwarder',?)", tcon1)
                                    AddTextParameters(tcom2, mobileno, myChannel, detail, DTMFlog)

                                    tcom2.ExecuteNonQuery()
                                    ' Recipients are the contacts of the caller's group. Each gets an outbox row that plays the
                                    ' recording on forwardchannel at forwardprior, with messageid
                                    ' 0.
                                    tcom1 = New OleDbCommand("select * from contactmaster where groupname=? ", tcon1)
                                    tcom1.Parameters.AddWithValue("@groupname", group)
                                    tdr1 = tcom1.ExecuteReader
                                    While tdr1.Read
                                        oauto = Math.Max(oauto + 1, FindNextNo("outbox"))
                                        ' The display name is the first and last name joined by a
                                        ' space and trimmed, so an empty last name leaves no
                                        ' trailing space.
                                        cname = tdr1.Item("firstname") & " " & tdr1.Item("lastname")
                                        cname = cname.Trim
                                        ' outbox takes three ? values: the contact's number, the
                                        ' name and forwardchannel. The audio path is the recording
                                        ' and messageid is 0.
                                        tcom3 = New OleDbCommand("insert into outbox values(" & oauto & ",?,?,'" & Rep(recordpath) & "',?,'" & Now & "'," & forwardprior & ",0) ", tcon1)
                                        AddTextParameters(tcom3, tdr1.Item("mobileno").ToString, cname, forwardchannel)
                                        tcom3.ExecuteNonQuery()
                                    End While
                                    tdr1.Close()
                                    ' Releases the capture thread, notify object and buffer and
                                    ' zeroes the size fields. CreateCaptureBuffer makes them again
                                    ' for the next call.
                                    FreeEverything()
                                    s1 = ""
                                    Exit While
                                End If
                            Else

                                Application.DoEvents()

                                playbegin = Now

                                s = ExecuteCommand("ATA")
                                Status(myno) = "Connected"
                                MobNo(myno) = mobileno
                                AFile(myno) = paudiopath.Substring(paudiopath.LastIndexOf("\") + 1)
                                wplayer.URL = paudiopath
                                wplayer.controls.play()
                                wplayer.settings.volume = myvol
                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Incoming Call from Mobile: " & mobileno & vbCrLf)
                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Playing File : " & paudiopath & vbCrLf)
                                ' Recording starts after the indelay pause, which is counted from
                                ' the start of the prompt.
                                Thread.Sleep(indelay)

                                ' Kept in a field because the outbox inserts on a later pass of
                                ' this loop read it after the recording ends.
                                recordpath = AppPath & "\RecordedFiles\" & group & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
                                msFileName = recordpath
                                CreateRIFF()
                                CreateCaptureBuffer()
                                mappBuffer.Start(True)
                                forwardstart = True
                                VoiceLog(myno) = VoiceLog(myno).Insert(0, "Recording File : " & recordpath & vbCrLf)

                            End If
                            
                            endcall = Now
                            secs = DateDiff(DateInterval.Second, playbegin, endcall)
                            Durtn(myno) = secs

                        End While

                    Else
                        ' Such a call is hung up and the channel waits for the next one. The same
                        ' happens when no "*ECAV: 1,6,1" line was found.
                        s1 = ""
                        s = ExecuteCommand("AT+CHUP")
                        ' Continue Do skips the 100 ms pause and the Voiceflag check below and
                        ' goes straight back to waiting, where Voiceflag is checked every 200 ms.
                        Continue Do
                    End If
                End If

                ' Short pause between passes. With an empty outbox this sets the polling rate,
                ' together with the two GetSignal calls above, each of which ends with a 200 ms
                ' pause.
                Thread.Sleep(100)
                If Voiceflag(myno) = True Then
                    comSerial.Close()
                    Exit Sub
                End If
            Catch ex As Exception
                ' Errors from any step, database and modem included, are logged newest first, and
                ' the next pass starts. A call stopped before its result row is written keeps its
                ' outbox row.
                VoiceLog(myno) = VoiceLog(myno).Insert(0, ex.Message & " " & ex.StackTrace & vbCrLf)
                If Voiceflag(myno) = True Then
                    comSerial.Close()
                    Exit Sub
                End If

            End Try

        Loop
    End Sub
    ''' <summary>
    ''' Returns the file stored for the group and the keys gathered so far in DTMFlog, or "" when
    ''' there is no exact match. It also sets the daudiopath field, which the caller overwrites with
    ''' the return value.
    ''' </summary>
    Public Function FindAudio(ByVal gr As String) As String
        daudiopath = ""
        tcom3 = New OleDbCommand("select * from groupselectionfile where groupname=? and dtmfentry=? ", tcon1)
        tcom3.Parameters.AddWithValue("@groupname", If(gr, ""))
        tcom3.Parameters.AddWithValue("@dtmfentry", DTMFlog)
        tdr3 = tcom3.ExecuteReader
        If tdr3.Read Then
            daudiopath = tdr3.Item("audiofile")
        End If
        tdr3.Close()

        Return daudiopath
    End Function
    ''' <summary>
    ''' Adds each value as an OleDb parameter in the order given. OleDb binds ? markers by position,
    ''' so the name "?" plays no part and the order must follow the SQL text. Nothing becomes an
    ''' empty string rather than a null.
    ''' </summary>
    Private Sub AddTextParameters(ByVal command As OleDbCommand, ByVal ParamArray values() As String)
        For Each value As String In values
            command.Parameters.AddWithValue("?", If(value, ""))
        Next
    End Sub
    ''' <summary>
    ''' Sends one AT command and returns whatever the modem sent within 100 ms. A slower reply is
    ''' not lost: it stays in the port's buffer and shows up in the next read, such as s1 in the
    ''' call loops. Any port error returns "", which callers treat as no OK.
    ''' </summary>
    Public Function ExecuteCommand(ByVal str As String) As String
        Dim myread As String
        Try
            atccommand = str
            comSerial.Write(atccommand & vbCrLf)
            Thread.Sleep(100)
            myread = comSerial.ReadExisting
            Return myread
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Same as ExecuteCommand but waits a full second. The constructor uses it for the SMS setup
    ''' commands.
    ''' </summary>
    Public Function ExecuteCommandSMS(ByVal str As String) As String
        Dim myread As String
        Try
            atccommand = str
            comSerial.Write(atccommand & vbCrLf)
            Thread.Sleep(1000)
            myread = comSerial.ReadExisting
            Return myread
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Creates fname and writes a header of four-byte tags and sizes, followed by the format fields
    ''' from AudioFile.GetWaveFormat, with both size fields written as 0. fsWav and bwWav stay open
    ''' so that WriteWavData can append to them. This path is separate from the files made by
    ''' CreateRIFF.
    ''' </summary>
    Public Sub WriteHeader(ByVal fname As String)
        Dim RIFF, WAVE As Integer
        Dim RIFFChunk As Integer = 1179011410
        Dim WAVEFormat As Integer = 1163280727
        WAVE = 544501094
        RIFF = 1635017060
        Const iPCMSubChunkSize As Integer = 16
        Const iSubChunk2Size As Integer = 0
        Dim iChunkSize As Integer
        Dim sWAVEFMT As Short = 1
        iChunkSize = 0
        Dim sChannel As Short = 0
        fsWav = New FileStream(fname, FileMode.Create)
        bwWav = New BinaryWriter(fsWav)

        sChannel = 1  'using 1 channel

        bwWav.Write(RIFFChunk)
        bwWav.Write(iChunkSize)
        bwWav.Write(WAVEFormat)
        bwWav.Write(WAVE)
        bwWav.Write(iPCMSubChunkSize)
        bwWav.Write(sWAVEFMT)
        bwWav.Write(AudioFile.GetWaveFormat.Channels)
        bwWav.Write(AudioFile.GetWaveFormat.SamplesPerSecond)
        bwWav.Write(AudioFile.GetWaveFormat.AverageBytesPerSecond)
        ' sChannel, fixed at 1, fills the block-align slot between the byte rate and the bit
        ' depth.
        bwWav.Write(sChannel)
        bwWav.Write(AudioFile.GetWaveFormat.BitsPerSample)
        bwWav.Write(RIFF)
        bwWav.Write(iSubChunk2Size)

    End Sub
    ''' <summary>
    ''' Handles AudioFile.GotWavData. It appends the block to bwWav, adds its length to
    ''' AudioFile.WavBytesWritten, wraps msWav's underlying buffer in msBuffer and starts
    ''' tAudioMeter at the highest priority. Exceptions are swallowed, and one thrown by the write
    ''' also skips the count.
    ''' </summary>
    Private Sub WriteWavData(ByVal msWav As System.IO.MemoryStream) Handles AudioFile.GotWavData
        Try
            'write it out to the file
            bwWav.Write(msWav.ToArray, 0, CType(msWav.Length, Integer))
            AudioFile.WavBytesWritten += msWav.Length
            msBuffer = New MemoryStream(msWav.GetBuffer)
            tAudioMeter.Priority = ThreadPriority.Highest
            tAudioMeter.Start()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens msFileName and writes the header with both size fields set to 0. The call-ending code
    ''' later seeks to offsets 4 and 40 to write the real sizes. BinaryWriter writes each Char array
    ''' as its encoded characters, four ASCII bytes per tag. Errors only raise a message box.
    ''' </summary>
    Private Sub CreateRIFF()

        Dim RFF() As Char
        Dim MFT() As Char
        Dim AFT() As Char
        Dim DMDATA() As Char

        Dim iChunkSize As Integer = 0
        Dim iPCMSubChunkSize As Integer = 16
        Dim sFormatCode As Short = 0
        Dim sWAVEFMT As Short = 1

        Try
            ' Each recording counts its own bytes from zero.
            miSampleCount = 0
            'Initialise variables that we need to write with
            'WAV file information.
            RFF = "RIFF"
            MFT = "WAVE"
            AFT = "fmt "
            DMDATA = "data"

            sFormatCode = 0
            sWAVEFMT = 1
            iPCMSubChunkSize = 16
            iChunkSize = 0

            mfsWaveFile = New FileStream(msFileName, FileMode.Create)
            mbwWriter = New BinaryWriter(mfsWaveFile)


            ' sFormatCode fills the block-align slot of the header. The 8-bit mono format set in
            ' the constructor gives 1, which matches its BlockAlign.
            If mwvfInputFormat.BitsPerSample = 8 And mwvfInputFormat.Channels = 1 Then
                sFormatCode = 1
            ElseIf mwvfInputFormat.BitsPerSample = 8 And mwvfInputFormat.Channels = 2 And (mwvfInputFormat.BitsPerSample = 16 And mwvfInputFormat.Channels = 1) Then
                sFormatCode = 2
            ElseIf mwvfInputFormat.BitsPerSample = 16 And mwvfInputFormat.Channels = 2 Then
                sFormatCode = 4
            End If
            'write 44 bytes, blank cept for RFF MFT AFT and DMDATA. The sizes are written after recording.
            With mbwWriter
                .Write(RFF)
                .Write(iChunkSize)
                .Write(MFT)
                .Write(AFT)
                .Write(iPCMSubChunkSize)
                .Write(sWAVEFMT)
                ' Channels and BitsPerSample are written as two bytes each, SamplesPerSecond and
                ' AverageBytesPerSecond as four each, so the data length lands at offset 40 as the
                ' patch code expects.
                .Write(mwvfInputFormat.Channels)
                .Write(mwvfInputFormat.SamplesPerSecond)
                .Write(mwvfInputFormat.AverageBytesPerSecond)
                .Write(sFormatCode)
                .Write(mwvfInputFormat.BitsPerSample)
                .Write(DMDATA)
                ' Placeholder for the data length, at offset 40.
                .Write(0)
            End With

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "CreateRIFF")
        End Try

    End Sub
    ''' <summary>
    ''' Builds a new circular capture buffer for the current format and starts the polling thread
    ''' through InitNotifications. Old notify and buffer objects are disposed first, so it can
    ''' safely be called again for each call.
    ''' </summary>
    Private Sub CreateCaptureBuffer()
        Try
            Dim Desc As New CaptureBufferDescription
            'Dispose the Notify object if it already exists.
            If Not (mappNotify Is Nothing) Then
                mappNotify.Dispose()
                mappNotify = Nothing
            End If
            'Dispose the buffer object if it already exists.
            If Not (mappBuffer Is Nothing) Then
                mappBuffer.Dispose()
                mappBuffer = Nothing
            End If

            'if the channels = 0, then don't try to record anything.
            If mwvfInputFormat.Channels = 0 Then
                Exit Sub
            End If

            'Set notification size
            If 1024 > (mwvfInputFormat.AverageBytesPerSecond / 8) Then
                miNotifySize = 1024
            Else
                miNotifySize = mwvfInputFormat.AverageBytesPerSecond / 8
            End If
            'Round to the nearest sample
            miNotifySize -= miNotifySize Mod mwvfInputFormat.BlockAlign
            'Set buffer size
            miCaptureBufferSize = miNotifySize * NUMBER_RECORD_NOTIFICATIONS

            'Create the capture buffer
            Desc.BufferBytes = miCaptureBufferSize
            mwvfInputFormat.FormatTag = WaveFormatTag.Pcm
            Desc.Format = mwvfInputFormat
            ' The buffer is tied to the default capture device opened in the constructor.
            mappBuffer = New CaptureBuffer(Desc, mappDevice)

            'Reset our play marker
            miNextCaptureOffset = 0

            'And our notifications now
            InitNotifications()

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "CreateCaptureBuffer")
        End Try
    End Sub
    ''' <summary>
    ''' Starts WaitThread and registers notify positions with DirectSound. mbCapturing is set before
    ''' Start, so the new thread's first loop check already sees True.
    ''' </summary>
    Private Sub InitNotifications()
        Try

            ' Without a buffer, no thread is started and the exception only leads to the message
            ' box.
            If mappBuffer Is Nothing Then Throw New NullReferenceException

            'Create a thread to monitor the current capture position
            mthrNotifyThread = New Thread(AddressOf WaitThread)
            mbCapturing = True
            mthrNotifyThread.Start()

            'Create a notification event, for when the sound stops playing
            mthrNotificationEvent = New AutoResetEvent(False)

            'Set up the direct sound notification positions. These positions are
            'where the routine RecordCapturedData is called from. The notification
            'positions are at every 1/nth + 1 of the buffer. We add an extra 1/nth because
            'at the time of notification, we are recording the 1/nth sample previous to
            'the current play position.  The very last notification (the end of the buffer) 
            'will be serviced by the first one (since the notifications are a circular buffer),
            'overwriting old data, but that data will have already been recorded.
            For i As Integer = 0 To NUMBER_RECORD_NOTIFICATIONS
                ' Offset of the last byte of block i: with 1378-byte blocks, i = 0 gives 1377 and
                ' i = 15 gives 22047, the final byte of the buffer. Only entries 0 to 15 are
                ' passed to SetNotificationPositions.
                mdsPositionNotify(i).Offset = miNotifySize * i + miNotifySize - 1
                ' Every position signals the same AutoResetEvent.
                mdsPositionNotify(i).EventNotifyHandle = mthrNotificationEvent.SafeWaitHandle.DangerousGetHandle()
            Next

            'Tell DirectSound sample positions of interest
            mappNotify = New Notify(mappBuffer)
            mappNotify.SetNotificationPositions(mdsPositionNotify, NUMBER_RECORD_NOTIFICATIONS)

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "InitNotifications")
        End Try
    End Sub
    ''' <summary>
    ''' Polls RecordCapturedData in a tight loop for as long as mbCapturing is True. The call-ending
    ''' code clears it, waits for this thread, then calls RecordCapturedData once itself.
    ''' </summary>
    Private Sub WaitThread()
        Try
            While mbCapturing
                RecordCapturedData()
            End While
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "WaitThread")
        End Try
    End Sub

    ''' <summary>
    ''' Reads every byte captured since miNextCaptureOffset, checks it for a DTMF key, and appends
    ''' it to the open WAV file. It runs on WaitThread and then once more on the call thread after
    ''' Join, sharing the offset, the byte count, DTMFlog and lasttime. If an exception is swallowed
    ''' before the offset moves, the next call reads the same bytes again.
    ''' </summary>
    Private Sub RecordCapturedData()
        Dim CaptureData As Byte()
        Dim ReadPos As Integer
        Dim CapturePos As Integer
        Dim LockSize As Integer

        Dim freq(7) As Double
        Dim dtmffreq(7) As Double
        Dim p As Integer
        Dim dtmfcount As Integer = 0
        Try
            Application.DoEvents()
            ' ReadPos marks how far captured data can already be read.
            mappBuffer.GetCurrentPosition(CapturePos, ReadPos)
            ' Bytes available since the last read. When the read position has wrapped, the buffer
            ' size is added and the result is cut to whole blocks: offset 20670 with ReadPos 500
            ' gives -20170 + 22048 = 1878, trimmed to 1378, and the remaining 500 bytes are read
            ' next time.
            LockSize = ReadPos - miNextCaptureOffset
            If LockSize < 0 Then
                LockSize += miCaptureBufferSize
                LockSize -= LockSize Mod miNotifySize
            End If
            ' No new data: return without touching the file. In WaitThread's tight loop this is
            ' the common case.
            If LockSize = 0 Then
                Exit Sub
            End If

            'Read the Capture Buffer
            CaptureData = CType(mappBuffer.Read(miNextCaptureOffset, GetType(Byte), LockFlag.None, LockSize), Byte())
            'Calculate Amplitude for all freq and compare with delim
            'if is more increment the count of dtmfcount by 1

            For p = 0 To 7
                freq(p) = CalculateGoertzel(CaptureData, freqArray(p), samplerate)
                If freq(p) > delim Then
                    dtmffreq(dtmfcount) = freqArray(p)
                    dtmfcount += 1
                End If
            Next

            
            If dtmfcount = 2 Then
                If dtmffreq(0) < 1000 And dtmffreq(1) > 1000 Then
                    currenttime = Now
                    diff = currenttime - lasttime
                    ts = Convert.ToInt32(invts)
                    ' Debounce: a key is accepted only if invts milliseconds have passed since the
                    ' last accepted key. A held key spans many blocks, so with invts 500 it adds
                    ' at most one character every half second.
                    If diff.TotalMilliseconds >= ts Then
                        ' Each low-high pair of the eight tones maps to exactly one key, so this
                        ' chain always appends one character once the debounce passes.
                        If dtmffreq(0) = 697 And dtmffreq(1) = 1209 Then
                            DTMFlog = DTMFlog & 1
                            ' recdtmf tells the incoming reply loop, on the other thread, that a
                            ' key has arrived.
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:1" & vbCrLf)
                        ElseIf dtmffreq(0) = 697 And dtmffreq(1) = 1336 Then
                            DTMFlog = DTMFlog & 2
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:2" & vbCrLf)
                        ElseIf dtmffreq(0) = 697 And dtmffreq(1) = 1477 Then
                            DTMFlog = DTMFlog & 3
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:3" & vbCrLf)
                        ElseIf dtmffreq(0) = 770 And dtmffreq(1) = 1209 Then
                            DTMFlog = DTMFlog & 4
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:4" & vbCrLf)
                        ElseIf dtmffreq(0) = 770 And dtmffreq(1) = 1336 Then 'This is 5
                            DTMFlog = DTMFlog & 5
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:5" & vbCrLf)
                        ElseIf dtmffreq(0) = 770 And dtmffreq(1) = 1477 Then
                            DTMFlog = DTMFlog & 6
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:6" & vbCrLf)
                        ElseIf dtmffreq(0) = 852 And dtmffreq(1) = 1209 Then

                            DTMFlog = DTMFlog & 7
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:7" & vbCrLf)
                        ElseIf dtmffreq(0) = 852 And dtmffreq(1) = 1336 Then 'This is for 8
                            DTMFlog = DTMFlog & 8
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:8" & vbCrLf)
                        ElseIf dtmffreq(0) = 852 And dtmffreq(1) = 1477 Then ' This is for 9
                            DTMFlog = DTMFlog & 9
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:9" & vbCrLf)
                        ElseIf dtmffreq(0) = 941 And dtmffreq(1) = 1336 Then
                            DTMFlog = DTMFlog & 0
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:0" & vbCrLf)
                        ElseIf dtmffreq(0) = 941 And dtmffreq(1) = 1209 Then '*
                            DTMFlog = DTMFlog & "*"
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:*" & vbCrLf)
                        ElseIf dtmffreq(0) = 941 And dtmffreq(1) = 1477 Then '#
                            DTMFlog = DTMFlog & "#"
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:#" & vbCrLf)
                        ElseIf dtmffreq(0) = 697 And dtmffreq(1) = 1633 Then
                            DTMFlog = DTMFlog & "A"
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:A" & vbCrLf)
                        ElseIf dtmffreq(0) = 770 And dtmffreq(1) = 1633 Then
                            DTMFlog = DTMFlog & "B"
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:B" & vbCrLf)
                        ElseIf dtmffreq(0) = 852 And dtmffreq(1) = 1633 Then
                            DTMFlog = DTMFlog & "C"
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:C" & vbCrLf)
                        ElseIf dtmffreq(0) = 941 And dtmffreq(1) = 1633 Then
                            DTMFlog = DTMFlog & "D"
                            recdtmf = True
                            VoiceLog(myno) = VoiceLog(myno).Insert(0, "DTMF Entry:D" & vbCrLf)
                        End If
                        'finally set the lasttime
                        lasttime = Now
                    End If


                End If
            End If

            'writes to the file
            mbwWriter.Write(CaptureData, 0, CaptureData.Length)

            ' miSampleCount becomes the data length patched into the header. The offset wraps at
            ' the buffer size: 20670 + 1378 = 22048 becomes 0.
            miSampleCount += CaptureData.Length
            miNextCaptureOffset += CaptureData.Length
            miNextCaptureOffset = miNextCaptureOffset Mod miCaptureBufferSize

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Tears down capture state after a forwarded call. It aborts WaitThread if one exists,
    ''' disposes the notify object and buffer, and zeroes the sizes and counters. When no thread was
    ''' ever started it does nothing. The WAV writer is left alone, since the caller closes it
    ''' beforehand.
    ''' </summary>
    Private Sub FreeEverything()
        'We want to free all capture stuff, however if we try to exit
        'the program (or return to create a new wav file) and we are
        'trying to free the objects, all hell breaks lose, so 
        'Check only if needed and be friendly.
        If Not (mthrNotifyThread Is Nothing) Then
            mthrNotifyThread.Abort()

            'Free everything here
            mthrNotifyThread = Nothing
            mthrNotificationEvent = Nothing
            If Not (mappNotify Is Nothing) Then
                mappNotify.Dispose()
            End If
            mappNotify = Nothing
            If Not (mappBuffer Is Nothing) Then
                mappBuffer.Dispose()
                mappBuffer = Nothing
            End If

            miNotifySize = 0
            miCaptureBufferSize = 0
            miNextCaptureOffset = 0

            miSampleCount = 0

        End If
    End Sub
    ''' <summary>
    ''' Reports a call result by filling the placeholders in ReplyURLStr and requesting the URL.
    ''' &lt;callsetuptime&gt;, &lt;reason&gt; and &lt;detail&gt; are URL-encoded; the other values
    ''' go in as they are, and &lt;calltime&gt; uses day/month/year with 24-hour time. Errors during
    ''' the request or the read are ignored, while a template of Nothing throws before the Try and
    ''' reaches the caller's handler.
    ''' </summary>
    Private Sub SendReply(ByVal msgid As Integer, ByVal callstatus As String, ByVal calltm As Integer, ByVal duration As Integer, ByVal callcom As Boolean, ByVal reason As String, ByVal detail As String, ByVal chnl As String, ByVal dtmf As String)
        Dim calltime As String = Now.ToString("dd/MM/yyyy HH:mm")
        Dim callcomplete As String
        If callcom Then
            callcomplete = "YES"
        Else
            callcomplete = "NO"
        End If
        Dim newurl As String
        newurl = ReplyURLStr
        ' Integer arguments are turned into text implicitly, so msgid 42 becomes "42".
        newurl = newurl.Replace("<msgid>", msgid)
        newurl = newurl.Replace("<callstatus>", callstatus)
        newurl = newurl.Replace("<callsetuptime>", HttpUtility.UrlEncode(calltm))
        newurl = newurl.Replace("<calltime>", calltime)
        newurl = newurl.Replace("<duration>", duration)
        newurl = newurl.Replace("<callcomplete>", callcomplete)
        newurl = newurl.Replace("<reason>", HttpUtility.UrlEncode(reason))
        newurl = newurl.Replace("<detail>", HttpUtility.UrlEncode(detail))
        newurl = newurl.Replace("<channel>", chnl)
        newurl = newurl.Replace("<dtmf>", dtmf)
        Try
            webreq = HttpWebRequest.Create(newurl)
            response = webreq.GetResponse
            st = response.GetResponseStream
            sr = New System.IO.StreamReader(st)
            answer = sr.ReadToEnd
            sr.Close()
            answer = Trim(answer)
        Catch ex As Exception
            
        End Try
    End Sub
    ''' <summary>
    ''' Goertzel filter: runs s(n) = 2cos(W)s(n-1) - s(n-2) + x(n) over the block, with W =
    ''' 2π·frequency/samplerate, and returns the level at that one frequency in decibels. The
    ''' samples are the raw unsigned bytes, 0 to 255. For 697 Hz at 11025 Hz, W ≈ 0.397 and 2cos(W)
    ''' ≈ 1.844. The parameter samplerate hides the field of the same name.
    ''' </summary>
    Private Function CalculateGoertzel(ByVal sample As Byte(), ByVal frequency As Double, ByVal samplerate As Integer) As Double
        Dim Skn As Double = 0
        Dim Skn1 As Double = 0
        Dim Skn2 As Double = 0
        Dim k As Integer
        Dim Wdt As Double
        Dim cosVal As Double
        Dim sinVal As Double
        Dim Rst As Double
        For k = 0 To sample.Length - 1
            Skn2 = Skn1
            Skn1 = Skn

            cosVal = 2 * Math.Cos(2 * Math.PI * frequency / samplerate) * Skn1
            Skn = cosVal - Skn2 + sample(k)
        Next
        ' The magnitude of Skn - e^(-iW)*Skn1, with W the frequency in radians per sample.
        Wdt = 2 * Math.PI * frequency / samplerate
        cosVal = Skn - Math.Cos(Wdt) * Skn1
        sinVal = Math.Sin(Wdt) * Skn1
        Rst = Math.Sqrt(cosVal * cosVal + sinVal * sinVal)
        ' An empty or all-zero block gives magnitude 0, and Log10 then returns negative infinity,
        ' below any threshold. A steady tone gives a larger magnitude over a longer block, so
        ' delim works together with the block size set in CreateCaptureBuffer.
        Return 20 * Math.Log10(Math.Abs(Rst))
    End Function
    ''' <summary>
    ''' Service center number read in the constructor for BSNL 3G, which SendSMS passes to GetPDU.
    ''' </summary>
    Dim SSNo As String
    Dim SendCMd As String
    Dim cmd As String
    Dim DataCodingScheme As Integer
    Dim ValidPeriod As Integer
    Dim z As Integer
    ''' <summary>
    ''' Late-bound, so that either encoder class can be held here and its properties set by name.
    ''' </summary>
    Dim SMSObject As Object
    ''' <summary>
    ''' Encodes UserData as one or more hex PDU strings for AT+CMGS. Text too long for one message
    ''' (over 160 characters for coding 0, over 70 for coding 8) switches to the concatenated
    ''' encoder and returns its parts from GetEMSPDUCode. Otherwise a one-element array holds
    ''' GetSMSPDUCode. Any other coding value takes the single-message path.
    ''' </summary>
    Private Function GetPDU(ByVal ServiceCenterNumber As String, ByVal DestNumber As String, _
    ByVal DataCodingScheme As Integer, ByVal ValidPeriod As Integer, _
    ByVal MsgReference As Integer, ByVal StatusReport As Boolean, _
    ByVal UserData As String) As String()

        SMSObject = New SMS.Encoder.SMS()
        Dim flag As Integer
        '#### DETECT SHORTMESSAGE OR CONCATENATED SHORTMESSAGE VIA CODING SCHEME AND LENGTH
        'this part is important to be right to avoid errors in the outgoing pdu code
        Select Case DataCodingScheme
            Case 0 'GSM 7-bit
                If UserData.Length > 160 Then
                    SMSObject = New SMS.Encoder.ConcatenatedShortMessage()
                    flag = 1
                End If
            Case 8 'Unicode 16-bit
                If UserData.Length > 70 Then
                    SMSObject = New SMS.Encoder.ConcatenatedShortMessage()
                    flag = 1
                End If
        End Select
        'string ServiceCenterNumber should be in international format
        With SMSObject
            .ServiceCenterNumber = ServiceCenterNumber
            'normally status report is required to check if the message is delivered
            'or not
            If StatusReport = True Then
                .TP_Status_Report_Request = SMS.Encoder.SMS.ENUM_TP_SRI.Request_SMS_Report
            Else
                .TP_Status_Report_Request = SMS.Encoder.SMS.ENUM_TP_SRI.No_SMS_Report
            End If
            'string DestNumber should be in international format
            .TP_Destination_Address = DestNumber
            .TP_Data_Coding_Scheme = DataCodingScheme
            '   populated by the GSM Module when sending
            .TP_Message_Reference = MsgReference
            '   the VP determines lifetime of the message
            .TP_Validity_Period = ValidPeriod
            .TP_User_Data = UserData
        End With
        'return PDU string array
        If flag = 0 Then
            Dim pduString(0) As String
            pduString(0) = SMSObject.GetSMSPDUCode
            Return pduString
        Else
            Return SMSObject.GetEMSPDUCode
        End If
    End Function
    Dim DataScm As Integer
    Dim ValidPrd As Integer
    Dim MsgRef As Integer
    Dim pdumeslen As Integer
    Dim StatusRep As Boolean
    Dim one As Boolean
    Dim signalstr(10) As String
    Dim IMEIStr As String
    Dim PDUCodes() As String
    Dim pduread() As String
    Dim readmobile As String
    Dim readmessage As String
    ''' <summary>
    ''' Sends smstext to mobileno with one AT+CMGS exchange per PDU part. For each part it switches
    ''' to PDU mode, announces the length, waits for the "&gt;" prompt, then sends the PDU ended by
    ''' Ctrl-Z, character 26. Each part's result goes to the log and to Status(myno); a part whose
    ''' prompt never comes is logged as not sent, and the next part is still tried.
    ''' </summary>
    Private Sub SendSMS(ByVal mobileno As String)
        MobNo(myno) = mobileno
        PDUCodes = GetPDU(SSNo, mobileno, DataScm, ValidPrd, MsgRef, _
                   StatusRep, smstext)
        
        For z = 0 To PDUCodes.Length - 1
            ' AT+CMGS wants the PDU length without the service center part. The first octet gives
            ' that part's length in octets, so a 60-character PDU starting "07" gives (60 - 7 * 2
            ' - 2) / 2 = 22.
            pdumeslen = (PDUCodes(z).Length - (Val("&H" & Mid(PDUCodes(z), 1, 2)) * 2) - 2) / 2
            s1 = ExecuteCommand("AT+CMGF=0")
            cmd = SendCMd + pdumeslen.ToString
            s1 = ExecuteCommand1(cmd, 150)
            VoiceLog(myno) = VoiceLog(myno).Insert(0, "Command : " & cmd & "Reply : " & s1 & vbCrLf)
            If s1.Contains(vbCrLf & ">") Then
                s1 = ExecuteCommand2(PDUCodes(z) & ChrW(26), 300)
                ' Success needs an OK after a line break in the last chunk read by
                ' ExecuteCommand2. Otherwise nothing is logged for this part.
                If s1.Contains(vbCrLf & "OK") Then
                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "Command : " & cmd & "Reply : " & s1 & vbCrLf)
                    VoiceLog(myno) = VoiceLog(myno).Insert(0, "SMS Sent on " & mobileno)
                    Status(myno) = "SMS Sent"
                End If
            Else
                VoiceLog(myno) = VoiceLog(myno).Insert(0, "SMS Not Sent on " & mobileno)
                Status(myno) = "SMS Not Sent"
            End If
        Next z

    End Sub
    ''' <summary>
    ''' Sends a command and then reads every 100 ms, at most timeout + 1 times (151 reads, about 15
    ''' seconds, for 150), collecting what arrives. It stops at the first read that holds the "&gt;"
    ''' prompt, an OK after a line break, or ERROR; each read is tested on its own. The loop uses
    ''' the class field i as its counter. Errors return "".
    ''' </summary>
    Public Function ExecuteCommand1(ByVal str As String, ByVal timeout As Integer) As String
        Try
            Dim j As Integer
            atccommand = str
            comSerial.Write(atccommand & vbCrLf)
            Dim myread As String = ""
            Dim result As String = ""
            'This is used to give abrupt check.
            For i = 0 To timeout
                Thread.Sleep(100)
                myread = comSerial.ReadExisting
                If myread.Contains(vbCrLf & ">") Then
                    result += myread
                    Exit For
                ElseIf myread.Contains(vbCrLf & "OK") Then
                    result += myread
                    Exit For
                ElseIf myread.Contains("ERROR") Then
                    result += myread
                    Exit For
                Else
                    result += myread
                End If
            Next
            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Like ExecuteCommand1, but stops only on OK or ERROR and returns just the chunk from the last
    ''' read, not everything received. SendSMS uses it to send the PDU and then checks that chunk
    ''' for OK.
    ''' </summary>
    Public Function ExecuteCommand2(ByVal str As String, ByVal timeout As Integer) As String
        Try
            Dim j As Integer
            atccommand = str
            comSerial.Write(atccommand & vbCrLf)
            Dim myread As String = ""
            'This is used to give abrupt check.
            For i = 0 To timeout
                Thread.Sleep(100)
                myread = comSerial.ReadExisting
                If myread.Contains(vbCrLf & "OK") Then
                    Exit For
                ElseIf myread.Contains("ERROR") Then
                    Exit For
                End If
            Next
            Return myread
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
