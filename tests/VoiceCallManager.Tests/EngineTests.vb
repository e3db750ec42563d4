Imports System.IO
Imports System.Net
Imports System.Threading
Imports VoiceCallManager
Imports VoiceCallManager.SMS.Decoder
Imports Xunit

''' <summary>Outgoing calls on Channel1 over the modem stand-in (a pty made by socat; the test run preloads its shim).</summary>
<Collection("database")>
Public Class EngineTests
    ''' <summary>
    ''' The socat process made by StartModem; Stop kills it.
    ''' </summary>
    Private modem As Process
    ''' <summary>
    ''' A background thread, so a call that never ends cannot keep the test process alive.
    ''' </summary>
    Private channel As Thread
    Private dir As String

    ''' <summary>A database with Channel1 on a fresh modem of the given type, 3 s dial delay, and one queued call.</summary>
    Private Function StartChannel(ByVal type As String, ByVal number As String, Optional ByVal msgid As Integer = 0, Optional ByVal reply As String = "", Optional ByVal caller As String = "", Optional ByVal setup As Action(Of String) = Nothing, Optional ByVal keys As String = Nothing) As VoiceCallClass
        dir = TestDb.Open()
        Dim link As String = Path.Combine(dir, "tty")
        ' StartModem gets the caller (empty for outgoing) followed by " 3".
        modem = StartModem(link, dir, caller & " 3")
        ' The direction follows the caller: none means OutGoing, and any caller means InComing.
        Exec("insert into portsetting values('Channel1',?,'',?,?)", link, type, If(caller = "", "OutGoing", "InComing"))
        Exec("insert into settings values(3,'','',30,1,?,60,2000)", keys IsNot Nothing)
        ' Given Nothing, SetEnvironmentVariable removes the variable, so tests without keys clear
        ' the previous test's capture.
        Environment.SetEnvironmentVariable("VCM_CAPTURE_WAV", keys)
        Exec("insert into smssettings values('Default','Thank you')")
        Exec("insert into replytable values(?)", reply)
        Dim play As String = Path.Combine(dir, "play.wav")
        ' sox writes a 5-second 440 Hz tone at 8000 Hz mono, used as the played and auto-reply
        ' audio.
        Process.Start("sox", "-n -r 8000 -c 1 " & play & " synth 5 sine 440").WaitForExit()
        ' Only outgoing tests queue a call: autono 1, channel Any, priority 1, with msgid as its
        ' message id.
        If caller = "" Then Exec("insert into outbox values(1,?,'Ann',?,'Any',?,1,?)", number, play, CStr(Now), msgid)
        Exec("insert into contactmaster values('Ann','Lee','9000000001','G',True)")
        Exec("insert into contactmaster values('Bob','Ray','9000000002','G',True)")
        Directory.CreateDirectory(Path.Combine(dir, "DTMFFiles"))
        Directory.CreateDirectory(Path.Combine(dir, "RecordedFiles"))
        ' Runs after the base rows, so setup can add rows that refer to play.wav.
        If setup IsNot Nothing Then setup(play)
        ' Slot 1 is what the tests read and Stop sets. Voiceflag(1) must be False before the new
        ' thread starts, or the channel would see the previous test's stop request.
        VoiceLog(1) = ""
        Voiceflag(1) = False
        Dim v As New VoiceCallClass("Channel1", 1, 50)
        channel = New Thread(AddressOf v.PlayVoiceCall) With {.IsBackground = True}
        channel.Start()
        Return v
    End Function

    ''' <summary>A capture in which the caller keys 1 (its two tones; with row 941, *) after the given seconds.</summary>
    Private Shared Function KeysOne(ByVal after As String, Optional ByVal row As String = "697") As String
        ' A fresh name for each call, so two captures in one test never share a file.
        Dim keys As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".wav")
        ' Mixes two sines into one channel for 0.8 s at 11025 Hz 8-bit, with `after` seconds of
        ' silence before and 3 after. For example, KeysOne("2.5") lasts 2.5 + 0.8 + 3 = 6.3 s. Row
        ' 697 with 1209 is the DTMF tone for 1; 941 with 1209 is *.
        Process.Start("sox", "-n -r 11025 -b 8 -c 1 " & keys & " synth 0.8 sine " & row & " sine 1209 remix 1,2 pad " & after & " 3").WaitForExit()
        Return keys
    End Function


    Private Sub [Stop]()
        ' The flag asks the channel loop to end before its modem goes away.
        Voiceflag(1) = True
        modem.Kill()
        ' The call window of later tests would load this channel's signal picture from this test's folder.
        ObjPBSignal(1) = ""
    End Sub

    <Fact>
    Public Sub AnAnsweredCallIsASuccessWithItsSmsReplyUrlAndSignal()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:18431/")
        listener.Start()
        ' The request is awaited before the call starts, so it is captured whenever the channel
        ' sends it.
        Dim asked As IAsyncResult = listener.BeginGetContext(Nothing, Nothing)
        ' Message id 7 and a reply template whose <msgid>, <callstatus> and <dtmf> placeholders
        ' become 7, Success and an empty string when no key is pressed.
        StartChannel("BSNL 3G", "9000000001", 7, "http://127.0.0.1:18431/r?id=<msgid>&s=<callstatus>&d=<dtmf>")
        Assert.Equal({"9000000001|Ann|Channel1"}, WaitFor("select mobileno,personname,processbychannel from success"))
        Assert.Empty(Rows("select * from outbox"))
        Assert.EndsWith("Signal_strength_3.png", ObjPBSignal(1))
        ' Waits up to 20 s for the reply request.
        Assert.True(asked.AsyncWaitHandle.WaitOne(20000))
        Assert.Equal("/r?id=7&s=Success&d=", listener.EndGetContext(asked).Request.RawUrl)
        listener.Close()
        Assert.Equal("Thank you", SmsSent())
        [Stop]()
    End Sub

    ''' <summary>The text of the first SMS the modem was given.</summary>
    Private Function SmsSent() As String
        ' Polls up to 100 × 200 ms = 20 s for modem.log to appear.
        For i As Integer = 1 To 100
            If File.Exists(Path.Combine(dir, "modem.log")) Then Exit For
            Thread.Sleep(200)
        Next
        ' The first four characters of the log's first line are skipped, and the rest is decoded
        ' as a PDU.
        Return PDUDecoder.Decode(File.ReadAllLines(Path.Combine(dir, "modem.log"))(0).Substring(4)).Text
    End Function

    <Fact>
    Public Sub AChannelWithItsOwnSmsTextLogsItsCallAfterAnotherConnectionHasWritten()
        ' The channel keeps a reader of its own smssettings row open; the main connection writes meanwhile.
        StartChannel("BSNL 3G", "9000000001", setup:=Sub(play) Exec("insert into smssettings values('Channel1','Own text')"))
        Exec("insert into groupmaster values('H',0)")
        Assert.Equal({"9000000001"}, WaitFor("select mobileno from success"))
        Assert.Empty(Rows("select * from outbox"))
        Assert.Equal("Own text", SmsSent())
        [Stop]()
    End Sub

    <Fact>
    Public Sub DtmfKeyedDuringTheCallReachesDtmfEntry()
        ' The key is pressed 2.5 s into the capture and must be logged as dtmfentry 1.
        StartChannel("BSNL 3G", "9000000001", keys:=KeysOne("2.5"))
        Assert.Equal({"9000000001|1"}, WaitFor("select mobileno,dtmfentry from success"))
        [Stop]()
    End Sub

    <Fact>
    Public Sub BusyAndUnansweredNumbersFail()
        StartChannel("BSNL 3G", "9000000005")
        ' The modem reports this number as busy; line breaks, OK and surrounding spaces are
        ' stripped before comparing the detail.
        Assert.Equal({"9000000005|+CEER: User busy"}, WaitFor("select mobileno,detail from fail").Select(Function(r) r.Replace(vbCrLf, "").Replace("OK", "")).Select(Function(r) r.Trim()))
        [Stop]()
        StartChannel("BSNL 3G", "9000000006")
        ' A second channel run: this number also ends in exactly one fail row, and outbox is
        ' emptied.
        Assert.Single(WaitFor("select * from fail where mobileno='9000000006'"))
        Assert.Empty(Rows("select * from outbox"))
        [Stop]()
    End Sub

    <Fact>
    Public Sub AnUnknownDeviceTypeLeavesTheCallQueued()
        StartChannel("Some Phone", "9000000001")
        ' After 4 s, the log holds a null-argument error and the call is still queued.
        Thread.Sleep(4000)
        Assert.Contains("Value cannot be null", VoiceLog(1))
        Assert.Single(Rows("select * from outbox"))
        [Stop]()
    End Sub

    <Fact>
    Public Sub IncomingCallsFromAGroupWithAutoReplyAudioAreAnsweredRecordedAndLoggedOneAfterAnother()
        ' The caller +919000000001 matches the contact stored as 9000000001 in group G, which has
        ' auto-reply audio.
        StartChannel("BSNL 3G", "", caller:="+919000000001", setup:=Sub(play) Exec("insert into groupaudiofile values('G',0,?)", play))
        ' Waiting for two rows shows that the channel answers a second call after the first.
        Assert.Equal({"9000000001|Channel1|AutoReply", "9000000001|Channel1|AutoReply"}, WaitFor("select mobileno,channel,type from inbox", 2))
        ' Each recording's header holds its length.
        For Each wav As String In Directory.GetFiles(Path.Combine(dir, "DTMFFiles")).OrderBy(Function(f) f).Take(2)
            ' The RIFF size at offset 4 counts everything after its first 8 bytes, so a 1000-byte
            ' file must hold 992.
            Assert.Equal(New FileInfo(wav).Length - 8, BitConverter.ToInt32(File.ReadAllBytes(wav), 4))
        Next
        [Stop]()
    End Sub

    <Fact>
    Public Sub AKeyedDigitOnAnAutoReplyPlaysTheGroupsSelectionAudio()
        ' The key comes 0.5 s in, and group G has a selection file for key 1.
        StartChannel("BSNL 3G", "", caller:="+919000000001", keys:=KeysOne("0.5"), setup:=Sub(play)
                                                                                       Exec("insert into groupaudiofile values('G',0,?)", play)
                                                                                       Exec("insert into groupselectionfile values('G',1,'/tmp/one.wav')")
                                                                                   End Sub)
        Assert.Equal({"9000000001|AutoReply|1"}, WaitFor("select mobileno,type,dtmfentry from inbox"))
        Assert.Contains("Playing File : /tmp/one.wav", VoiceLog(1))
        [Stop]()
        ' A key with no selection file, such as *, is logged with the call.
        StartChannel("BSNL 3G", "", caller:="+919000000001", keys:=KeysOne("0.5", "941"), setup:=Sub(play) Exec("insert into groupaudiofile values('G',0,?)", play))
        Assert.Equal({"9000000001|AutoReply|*"}, WaitFor("select mobileno,type,dtmfentry from inbox"))
        [Stop]()
    End Sub

    <Fact>
    Public Sub AnIncomingCallToAForwardGroupIsRecordedAndQueuedToTheGroup()
        ' The forward group sends the caller's recording to every G contact, the caller included,
        ' on channel Any at priority 4.
        StartChannel("BSNL 3G", "", caller:="+919000000001", setup:=Sub(play) Exec("insert into forwardgroup values('G',?,'Any',4)", play))
        Assert.Equal({"9000000001|Forwarder"}, WaitFor("select mobileno,type from inbox"))
        Dim queued As List(Of String) = WaitFor("select mobileno,channel,priority from outbox order by mobileno")
        Assert.Equal({"9000000001|Any|4", "9000000002|Any|4"}, queued)
        Dim recording As String = Rows("select audiopath from outbox")(0)
        ' The queued audio is the recording itself, stored with backslashes that are turned into
        ' "/" here.
        Assert.True(File.Exists(recording.Replace("\", "/")))
        [Stop]()
    End Sub

    <Fact>
    Public Sub ACallerWithNeitherAutoReplyNorForwardIsHungUpAndTheChannelAnswersTheNextCall()
        StartChannel("BSNL 3G", "", caller:="+919000000001")
        ' Join returning False after 8 s means the channel thread is still running after hanging
        ' up.
        Assert.False(channel.Join(8000))
        Assert.Empty(Rows("select * from inbox"))
        ' Auto-reply audio added now is used on the next call, so the group's rows are read for
        ' each call.
        Exec("insert into groupaudiofile values('G',0,?)", Path.Combine(dir, "play.wav"))
        Assert.Single(WaitFor("select * from inbox"))
        [Stop]()
    End Sub
End Class
