Imports System.IO
Imports System.Threading
Imports VoiceCallManager
Imports Xunit

''' <summary>The three outbox feeders: a folder of number files, a folder of forward requests, and the message hub.</summary>
<Collection("database")>
Public Class FeederTests
    ''' <summary>
    ''' A fresh database with profile P (format number 6), one contact in group G and a
    ''' RecordedFiles folder.
    ''' </summary>
    Private Function Start() As String
        Dim dir As String = TestDb.Open()
        Directory.CreateDirectory(Path.Combine(dir, "RecordedFiles"))
        Exec("insert into voiceprofile values('P','English_(Great_Britain)',0,100,'8kHz 16 Bit Mono',6)")
        Exec("insert into contactmaster values('Ann','Lee','9000000001','G',True)")
        Return dir
    End Function


    <Fact>
    Public Sub NumberFilesQueueAnAudioFileOrSpokenTextAndBadNamesGo()
        Dim dir As String = Start()
        ' A trailing separator, because the feeders concatenate file names onto the folder path,
        ' as the expected a.wav path shows.
        Dim inbox As String = Path.Combine(dir, "in") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(inbox)
        File.WriteAllText(inbox & "a.wav", "")
        File.WriteAllText(inbox & "9000000001.txt", "a.wav")
        ' The leading +91 is dropped: the number is queued as 9111111111 with no name, and its
        ' text is spoken to a WAV file.
        File.WriteAllText(inbox & "+919111111111.txt", "Hello from the folder")
        ' A name that is not a number queues no row, but its file is still removed.
        File.WriteAllText(inbox & "12ab.txt", "a.wav")
        ' Two requests for one number in one pass speak into files of their own.
        File.WriteAllText(inbox & "9222222222.txt", "First words")
        File.WriteAllText(inbox & "9222222222_2.txt", "Second words")
        ' The worker loops while dOutFlag is False; setting it True lets the thread end within the
        ' 5 s Join.
        dOutFlag = False
        ' A profile with no voiceprofile row speaks with the first voice.
        Dim worker As New DirOutboxClass(inbox, inbox, "Any", 2, "None")
        Dim t As New Thread(AddressOf worker.CheckOutboxDir) With {.IsBackground = True}
        t.Start()
        ' Four rows: the contact's audio file, the spoken +91 request and two for 9222222222.
        Dim rows As List(Of String) = WaitFor("select mobileno,personname,audiopath,channel,priority from outbox order by mobileno", 4)
        dOutFlag = True
        Assert.True(t.Join(5000))
        ' The audio name in the request is resolved inside the watched folder, and the contact's
        ' name is filled in.
        Assert.Equal("9000000001|Ann Lee|" & inbox & "a.wav|Any|2", rows(0))
        Assert.StartsWith("9111111111||", rows(1))
        Assert.True(File.Exists(rows(1).Split("|"c)(2).Replace("\", "/")))
        Assert.NotEqual(rows(2).Split("|"c)(2), rows(3).Split("|"c)(2))
        ' Every request file is consumed, the bad one included.
        Assert.Empty(Directory.GetFiles(inbox, "*.txt"))
    End Sub

    <Fact>
    Public Sub AForwardRequestFromAGroupContactIsQueuedAndLoggedAndStopEndsAnIdleForwarder()
        Dim dir As String = Start()
        Dim inbox As String = Path.Combine(dir, "fwd") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(inbox)
        ' The group's forward row has no audio, channel Channel2 and priority 7.
        Exec("insert into forwardgroup values('G','',?,7)", "Channel2")
        ' The file is named after the sender and holds comma-separated targets, then the message;
        ' 9333333333 is no contact, so its request queues nothing.
        File.WriteAllText(inbox & "9000000001.txt", "9111111111,9222222222 Meeting at five")
        File.WriteAllText(inbox & "9333333333.txt", "9111111111 from a stranger")
        fOutFlag = False
        Dim worker As New ForwardOutboxClass(inbox, inbox, "P")
        Dim t As New Thread(AddressOf worker.CheckForwardDir) With {.IsBackground = True}
        t.Start()
        ' Only the two targets of the contact's request are queued, with the group's channel and
        ' priority.
        Assert.Equal({"9111111111|Channel2|7", "9222222222|Channel2|7"}, WaitFor("select mobileno,channel,priority from outbox order by mobileno", 2))
        ' The sender's request is logged in inbox as AutoReply.
        Assert.Equal({"9000000001|AutoReply"}, Rows("select mobileno,type from inbox"))
        ' Polls up to 50 × 100 ms = 5 s for the request files to be removed.
        For i As Integer = 1 To 50
            If Directory.GetFiles(inbox, "*.txt").Length = 0 Then Exit For
            Thread.Sleep(100)
        Next
        Assert.Empty(Directory.GetFiles(inbox, "*.txt"))
        ' A script named by a path with forward slashes is spoken beside it.
        Dim script As String = Path.Combine(dir, "msg.txt")
        File.WriteAllText(script, "Meeting moved")
        ' A request written after the first pass is still picked up, so the worker keeps polling.
        File.WriteAllText(inbox & "9000000001.txt", "9444444444 " & script)
        Dim spoken As List(Of String) = WaitFor("select audiopath from outbox where mobileno='9444444444'")
        Assert.True(File.Exists(spoken.Single().Replace("\", "/")))
        ' An idle forwarder must end within 5 s of fOutFlag being set.
        fOutFlag = True
        Assert.True(t.Join(5000))
    End Sub

    <Fact>
    Public Sub AWebFetchOfTwoJobsQueuesTheirRows()
        Dim dir As String = Start()
        Dim hub As String = Path.Combine(dir, "hub"), audio As String = Path.Combine(dir, "audio") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(hub)
        Directory.CreateDirectory(audio)
        File.WriteAllText(audio & "b.wav", "")
        ' The hub folder holds account u,p and that account's jobs, one per line as numbers|text
        ' or audio.
        File.WriteAllLines(Path.Combine(hub, "accounts.txt"), {"u,p"})
        ' A job whose file cannot be fetched is left out; two spoken jobs for one number get files of their own.
        File.WriteAllLines(Path.Combine(hub, "u.jobs"), {"9000000001,9000000002|Hello from the web", "9000000003|b.wav", "9000000004|http://127.0.0.1:18434/none.wav", "9000000001|Hello again"})
        Dim root As String = TestDb.Root()
        ' The hub runs under mono on the hub folder; 1.5 s gives it time to start before the
        ' worker asks.
        Dim server As Process = Process.Start("mono", root & "/stubs/Hub/bin/Debug/net48/Hub.exe " & hub)
        Thread.Sleep(1500)
        Try
            ' The last value, 3, is the priority every queued row ends with; WebRead gets the same
            ' channel and priority.
            Exec("insert into weboutbox values(1,'12345678','u','p',5,50,1000,1000,'Any',3)")
            ' The folder where fetched and spoken files are written, with profile P for the
            ' speech.
            Exec("insert into webaudio values(?,'P')", audio)
            WebReadFlag = False
            Dim worker As New WebRead(1, "Any", 3)
            Dim t As New Thread(AddressOf worker.ReadData) With {.IsBackground = True}
            t.Start()
            ' Sorted by number, then autono: two rows for 9000000001, then 9000000002 and
            ' 9000000003; the unfetchable 9000000004 job adds none.
            Dim rows As List(Of String) = WaitFor("select mobileno,personname,audiopath,priority from outbox order by mobileno,autono", 4)
            WebReadFlag = True
            Assert.Equal(4, rows.Count)
            ' The contact's name is filled in, and the spoken file sits in the audio folder.
            Assert.StartsWith("9000000001|Ann Lee|" & audio, rows(0))
            Assert.NotEqual(rows(0), rows(1))
            Assert.EndsWith(".wav|3", rows(2))
            Assert.Equal("9000000003||" & audio & "b.wav|3", rows(3))
            ' The account's jobs file is left empty after the fetch.
            Assert.Equal("", File.ReadAllText(Path.Combine(hub, "u.jobs")).Trim())
        Finally
            ' The hub is killed even when an assertion fails.
            server.Kill()
        End Try
    End Sub
End Class
