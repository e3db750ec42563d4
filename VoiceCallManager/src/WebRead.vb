Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Polls a remote web service for queued voice messages, turns each message into an audio file
''' under the configured audio folder, and records one outbox row per recipient. The constructor
''' must run first: it opens the connection and loads the account row, the audio folder, the voice
''' profile and the matching installed voice index into fields that ReadData then reads on every
''' pass. ReadData loops until WebReadFlag is set. Each pass checks the outbox count for this
''' channel, posts the credentials, splits the reply into jobs and classifies each message as remote
''' audio, remote text, local text, a remote page, plain text or local audio. Text is spoken into a
''' new wav file, IsInAudioFolder guards every path built from a message, and DownloadFile fetches
''' remote files.
''' </summary>
Public Class WebRead
    ''' <summary>
    ''' The weboutbox and webaudio lookups in the constructor and the outbox count in ReadData all
    ''' run on this connection.
    ''' </summary>
    Dim tcon1 As New OleDb.OleDbConnection(ConStr)
    Dim tcom1, tcom2, tcom3 As OleDbCommand
    Dim tdr1, tdr2, tdr3 As OleDbDataReader
    Dim d As DirectoryInfo
    Dim pname, mobid, uname, pword, audiopath, pname1 As String
    Dim fsize, qsize, wdelay, qdelay As Integer
    Dim no, k, j, i, fcount As Integer
    ''' <summary>
    ''' The declared sizes are not limits: Split replaces both arrays with arrays of whatever length
    ''' the reply gives.
    ''' </summary>
    Dim bunchs(10), mobs(10), mobstr, messtr, mob, mob1 As String
    Dim webreq As WebRequest
    Dim response As HttpWebResponse
    Dim st As Stream
    Dim sr As StreamReader
    Dim ono, myprior As Integer
    Dim newurl, mainanswer, answer, logindata, mychannel As String
    ''' <summary>
    ''' Slots 0 to 10 hold voice descriptions; unused slots stay Nothing, which VB compares equal to
    ''' "", so the constructor's match loop skips them.
    ''' </summary>
    Dim voiceperson(10) As String
    Dim strvoice As String
    Dim Svoice As SpeechLib.SpVoice
    Dim Token As SpeechLib.ISpeechObjectToken
    Dim svsf As SpeechLib.SpeechVoiceSpeakFlags
    ''' <summary>
    ''' Stores descriptions in the same order GetVoices returns them, so an index found here selects
    ''' the same voice through GetVoices.Item(perindex) in ReadData.
    ''' </summary>
    Private Sub FillVoiceList()
        i = 0
        Svoice = New SpeechLib.SpVoice
        For Each Token In Svoice.GetVoices
            strvoice = Token.GetDescription
            voiceperson(i) = strvoice
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' Number selects the weboutbox row by autono. If no row matches, the sizes and delays stay 0,
    ''' so qsize - fsize is 0 and ReadData only fetches while this channel's outbox is empty.
    ''' </summary>
    Public Sub New(ByVal Number As Integer, ByVal channel As String, ByVal prior As Integer)
        ' Opening an already open connection throws, so it is closed first.
        If tcon1.State = ConnectionState.Open Then tcon1.Close()
        tcon1.Open()
        mychannel = channel
        myprior = prior
        FillVoiceList()
        tcom1 = New OleDbCommand("select * from weboutbox where autono=" & Number & " ", tcon1)
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read Then
            mobid = tdr1.Item("mobiledeviceid")
            uname = tdr1.Item("username")
            pword = tdr1.Item("password")
            fsize = tdr1.Item("fetchsize")
            qsize = tdr1.Item("queuesize")
            wdelay = tdr1.Item("webdelay")
            qdelay = tdr1.Item("queuedelay")
        End If
        tdr1.Close()
        tcom2 = New OleDbCommand("select * from webaudio", tcon1)
        tdr2 = tcom2.ExecuteReader
        ' Only the first webaudio row is used; its voiceprofile value selects the profile read
        ' next.
        If tdr2.Read Then
            audiopath = tdr2.Item("audiopath")
            pfname = tdr2("voiceprofile")
        End If
        tdr2.Close()
        tcom1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        tcom1.Parameters.AddWithValue("@vprofilename", pfname)
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read Then
            person = tdr1.Item("VPersonName")
            vol = tdr1.Item("volume")
            rat = tdr1.Item("rate")
            vformat = tdr1.Item("ftype")
        End If
        tdr1.Close()
        ' The first description equal to the profile's person name sets perindex. If none matches,
        ' perindex stays 0 and the first installed voice is used.
        For i = 0 To voiceperson.GetUpperBound(0)
            If voiceperson(i) <> "" AndAlso person = voiceperson(i) Then
                perindex = i
                Exit Sub
            End If
        Next
    End Sub
    Dim sw As StreamReader
    Dim person, speechtext, pfname As String
    Dim vol, rat, vformat, perindex As Integer

    Dim spfstream As SpeechLib.SpFileStream
    Public Sub ReadData()
        Dim p, ds As String
        ' -1 means no outbox number has been fetched yet. The first insert asks FindNextNo, and
        ' later inserts count up locally for the rest of this call, e.g. 57, then 58, 59 across
        ' all jobs and passes.
        ono = -1
        Do
            Try
                tcom1 = New OleDbCommand("select count(*) from outbox where channel=? ", tcon1)
                tcom1.Parameters.AddWithValue("@channel", mychannel)
                fcount = tcom1.ExecuteScalar
                ' Fetches only when a full batch still fits in the queue. With qsize 100 and fsize
                ' 20, a count of 80 or less fetches and 81 sleeps for qdelay milliseconds.
                If fcount <= qsize - fsize Then
                    newurl = ("http://www.messagehub.example:8080/BlackBerryWebSMS/MobileFileCreator.jsp")
                    ' The body is the four values joined by commas, e.g. "user,pass,dev1,20".
                    logindata = uname & "," & pword & "," & mobid & "," & fsize
                    Dim encoding As ASCIIEncoding = New ASCIIEncoding
                    Dim postByteArray() As Byte = encoding.GetBytes(logindata)
                    webreq = WebRequest.Create(newurl)
                    webreq.Method = "POST"
                    webreq.ContentType = "application/x-www-form-urlencoded"
                    webreq.ContentLength = postByteArray.Length
                    Dim postStream As Stream = webreq.GetRequestStream
                    postStream.Write(postByteArray, 0, postByteArray.Length)
                    postStream.Close()
                    response = DirectCast(webreq.GetResponse, HttpWebResponse)
                    st = response.GetResponseStream
                    sr = New StreamReader(st)
                    mainanswer = sr.ReadToEnd()
                    sr.Close()
                    response.Close()
                    ' * remove line breaks
                    mainanswer = mainanswer.Replace(vbCr, "")
                    mainanswer = mainanswer.Replace(vbLf, "")
                    mainanswer = mainanswer.Replace(vbCrLf, "")
                    mainanswer = Trim(mainanswer)
                    If mainanswer <> "" Then
                        ' Element 0 holds whatever comes before the first marker, so the loop
                        ' starts at 1.
                        bunchs = Split(mainanswer, "STTARTT")
                        For j = 1 To UBound(bunchs)
                            answer = bunchs(j)
                            ' Drops the job's first character and keeps everything before
                            ' "mmsgg=". For "=111,222,,mmsgg=hi=ENND" this gives "111,222,,". A
                            ' job without "mmsgg=" makes Substring throw, and the outer Catch ends
                            ' the rest of the batch.
                            mobstr = answer.Substring(1, answer.IndexOf("mmsgg=") - 1)

                            messtr = answer.Substring(answer.IndexOf("mmsgg=") + 6)
                            messtr = messtr.Replace("=ENND", "")
                            messtr = messtr.Replace("Powered By www.provider.example", "")
                            ' Branch order matters. Links to .mp3 or .wav files are tested first,
                            ' then .txt links, then local .txt names, then other links, then text
                            ' with none of these markers, and finally local audio names.
                            If LCase(messtr).Contains("http://") And (LCase(messtr).Contains(".mp3") Or LCase(messtr).Contains(".wav")) Then
                                ' The local name is the part after the last "/" joined directly to
                                ' audiopath, so audiopath has to end with a separator to form a
                                ' path inside the folder.
                                ds = messtr.Substring(messtr.LastIndexOf("/") + 1)
                                ds = ds.Insert(0, audiopath)
                                ' A name that resolves outside the audio folder, for example
                                ' through "..", skips the whole job.
                                If Not IsInAudioFolder(ds) Then GoTo NextJob
                                If System.IO.File.Exists(ds) = False Then
                                    p = messtr & " " & ds
                                    ' An existing local file is reused without downloading again.
                                    ' A download that returns 0 bytes skips the job.
                                    If DownloadFile(messtr, ds) = 0 Then GoTo NextJob
                                    messtr = ds
                                Else
                                    messtr = ds
                                End If

                            ElseIf LCase(messtr).Contains("http://") And LCase(messtr).Contains(".txt") Then
                                ds = messtr.Substring(messtr.LastIndexOf("/") + 1)
                                ds = ds.Insert(0, audiopath)
                                If Not IsInAudioFolder(ds) Then GoTo NextJob
                                If System.IO.File.Exists(ds) = False Then
                                    p = messtr & " " & ds
                                    If DownloadFile(messtr, ds) = 0 Then GoTo NextJob
                                    messtr = ds
                                Else
                                    messtr = ds
                                End If
                                sw = New StreamReader(messtr)
                                speechtext = sw.ReadToEnd()
                                sw.Close()
                                ' The wav name is the first 10 characters of mobstr plus the
                                ' current time with "/", ":" and spaces turned into "_". Substring
                                ' throws if mobstr is shorter than 10 characters.
                                messtr = FreeFileName(audiopath & mobstr.Substring(0, 10) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                If Not IsInAudioFolder(messtr) Then GoTo NextJob
                                Svoice = New SpeechLib.SpVoice
                                spfstream = New SpeechLib.SpFileStream
                                ' The audio format code comes from the profile's ftype column.
                                spfstream.Format.Type = vformat
                                spfstream.Open(messtr, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                Svoice.AudioOutputStream = spfstream
                                Svoice.Rate = rat
                                Svoice.Volume = vol
                                Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                ' svsf is never assigned, so Speak gets the zero (default,
                                ' synchronous) flags and returns only after the text is written.
                                ' That is why the stream can be closed on the next line.
                                Svoice.Speak(speechtext, svsf)
                                spfstream.Close()
                            ElseIf LCase(messtr).Contains(".txt") Then
                                messtr = messtr.Insert(0, audiopath)
                                If Not IsInAudioFolder(messtr) Then GoTo NextJob
                                If System.IO.File.Exists(messtr) = False Then GoTo NextJob
                                sw = New StreamReader(messtr)
                                speechtext = sw.ReadToEnd()
                                sw.Close()
                                messtr = FreeFileName(audiopath & mobstr.Substring(0, 10) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                If Not IsInAudioFolder(messtr) Then GoTo NextJob
                                Svoice = New SpeechLib.SpVoice
                                spfstream = New SpeechLib.SpFileStream
                                spfstream.Format.Type = vformat
                                spfstream.Open(messtr, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                Svoice.AudioOutputStream = spfstream
                                Svoice.Rate = rat
                                Svoice.Volume = vol
                                Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                Svoice.Speak(speechtext, svsf)
                                spfstream.Close()
                            ElseIf LCase(messtr).Contains("http://") Then
                                ' Any other link is fetched and its whole response body is spoken
                                ' as text, markup included.
                                Dim request As WebRequest = WebRequest.Create(messtr)
                                Dim response1 As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                                Dim dataStream As Stream = response1.GetResponseStream()
                                Dim reader As StreamReader = New StreamReader(dataStream)
                                speechtext = reader.ReadToEnd()
                                reader.Close()
                                messtr = FreeFileName(audiopath & mobstr.Substring(0, 10) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                If Not IsInAudioFolder(messtr) Then GoTo NextJob
                                Svoice = New SpeechLib.SpVoice
                                spfstream = New SpeechLib.SpFileStream
                                spfstream.Format.Type = vformat
                                spfstream.Open(messtr, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                Svoice.AudioOutputStream = spfstream
                                Svoice.Rate = rat
                                Svoice.Volume = vol
                                Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                Svoice.Speak(speechtext, svsf)
                                spfstream.Close()
                            ElseIf LCase(messtr).Contains(".txt") = False And LCase(messtr).Contains("http://") = False And LCase(messtr).Contains(".mp3") = False And LCase(messtr).Contains(".wav") = False Then
                                speechtext = messtr
                                messtr = FreeFileName(audiopath & mobstr.Substring(0, 10) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                If Not IsInAudioFolder(messtr) Then GoTo NextJob
                                Svoice = New SpeechLib.SpVoice
                                spfstream = New SpeechLib.SpFileStream
                                spfstream.Format.Type = vformat
                                spfstream.Open(messtr, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                Svoice.AudioOutputStream = spfstream
                                Svoice.Rate = rat
                                Svoice.Volume = vol
                                Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                Svoice.Speak(speechtext, svsf)
                                spfstream.Close()
                            ElseIf LCase(messtr).Contains(".mp3") Or LCase(messtr).Contains(".wav") Then
                                messtr = messtr.Insert(0, audiopath)
                                If Not IsInAudioFolder(messtr) Then GoTo NextJob
                                If System.IO.File.Exists(messtr) = False Then GoTo NextJob
                            End If


                            ' The loop stops two elements before the end, dropping the last two
                            ' pieces. "111,222,," splits into four pieces, so only 111 and 222 get
                            ' rows.
                            mobs = (mobstr).Split(",")
                            For k = 0 To UBound(mobs) - 2
                                mob = mobs(k)
                                If ono = -1 Then
                                    ono = FindNextNo("outbox")
                                Else
                                    ono += 1
                                End If
                                pname1 = FindName(mob)
                                ' OleDb parameters bind by position, so the person name has to be
                                ' added before the channel to match the order of the two ? marks.
                                com = New OleDbCommand("insert into outbox values(" & ono & ",'" & Rep(mob) & "',?,'" & Rep(messtr) & "',?,'" & Now() & "'," & myprior & ",0) ", con)
                                com.Parameters.AddWithValue("@pname", pname1)
                                com.Parameters.AddWithValue("@channel", mychannel)
                                com.ExecuteNonQuery()
                            Next
' Skipped jobs jump here, so none of their recipients get rows and the next job starts.
NextJob:
                        Next
                    Else
                        ' An empty reply waits wdelay milliseconds before the next poll.
                        Threading.Thread.Sleep(wdelay)
                    End If

                Else
                    Threading.Thread.Sleep(qdelay)
                End If
                ' The stop flag is checked once per pass, so stopping waits for the current sleep
                ' or batch to finish.
                If WebReadFlag = True Then
                    Exit Sub
                End If
            Catch ex As Exception
                ' MsgBox is modal and blocks this loop until dismissed. Afterwards polling resumes
                ' unless the stop flag is set.
                MsgBox(ex.ToString & ex.StackTrace)
                If WebReadFlag = True Then
                    Exit Sub
                End If
            End Try
        Loop

    End Sub

    Private Function IsInAudioFolder(ByVal fullName As String) As Boolean
        Try
            ' Appending "x" and taking the directory name gives the folder part of audiopath, with
            ' or without a trailing separator. "C:\audio\" becomes "C:\audio\x" and then
            ' "C:\audio".
            Dim baseDir As String = Path.GetDirectoryName(Path.GetFullPath(audiopath & "x"))
            If Not baseDir.EndsWith(Path.DirectorySeparatorChar.ToString()) Then baseDir &= Path.DirectorySeparatorChar
            ' Compares resolved full paths case-insensitively, so "C:\audio\..\a.txt" resolves to
            ' "C:\a.txt" and is rejected. Paths that make GetFullPath throw also return False.
            Return Path.GetFullPath(fullName).StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of bytes written, with 0 meaning the request failed or the file was
    ''' empty.
    ''' </summary>
    Public Function DownloadFile(ByVal remoteFilename As String, ByVal localFilename As String) As Integer
        Dim breakDown As Integer = 0
        Dim byteArray As Byte()
        Dim contentLen As System.Int32
        Dim response As Net.WebResponse = Nothing
        Dim s As System.IO.Stream = Nothing
        Dim aStream As System.IO.Stream = Nothing
        Try
            Dim request As System.Net.WebRequest = _
                System.Net.WebRequest.Create(remoteFilename)
            If Not request Is Nothing Then
                response = request.GetResponse()
                If Not response Is Nothing Then
                    s = response.GetResponseStream()
                    aStream = System.IO.File.Create(localFilename)
                    ' ReDim with upper bound 4096 gives 4097 bytes, the most read in one pass.
                    ReDim byteArray(4096)
                    Do
                        contentLen = s.Read(byteArray, 0, byteArray.Length)
                        ' The final read returns 0; writing 0 bytes changes nothing and the loop
                        ' then ends.
                        aStream.Write(byteArray, 0, contentLen)
                        breakDown += contentLen
                    Loop While contentLen > 0
                End If
            End If
        Catch ex As System.Exception
            Console.WriteLine(ex.Message)
            ' A download that fails partway counts as 0 bytes, so the partial file is deleted
            ' below.
            breakDown = 0
        Finally
            If Not response Is Nothing Then response.Close()
            If Not s Is Nothing Then s.Close()
            If Not aStream Is Nothing Then aStream.Close()
        End Try
        ' A failed or empty download leaves no file behind (its message is skipped), so a later
        ' message naming the same file fetches it again.
        If breakDown = 0 AndAlso File.Exists(localFilename) Then File.Delete(localFilename)
        Return breakDown
    End Function
End Class
