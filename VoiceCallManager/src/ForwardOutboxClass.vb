Imports System.IO
Imports System.Data.OleDb
Imports SpeechLib
''' <summary>
''' Polls a folder for .txt request files, each holding a destination number list and a message,
''' with the caller's mobile number taken from the file name. CheckForwardDir runs until fOutFlag is
''' set. For each file it validates the name with CheckMobile and looks up the caller's group in
''' contactmaster and that group's channel and priority in forwardgroup. It then resolves the
''' message into a .wav path, synthesising speech with SAPI when needed, writes one inbox row and
''' one outbox row per destination, and deletes the file. The constructor must run first: it opens
''' the connection and loads the voice profile settings and voice index used for synthesis.
''' </summary>
Public Class ForwardOutboxClass
    Private tcon1 As New OleDbConnection(ConStr)
    Private tcom1, tcom2, tcom3 As OleDbCommand
    Private tdr1, tdr2, tdr3 As OleDbDataReader

    Private d As DirectoryInfo
    Private f As FileInfo
    Private sr As StreamReader
    Private flag As Boolean
    Private afile, fullname, filename, filename1, mobile, c, pname As String
    Private ono, ino As Integer
    Private myFolder, myChannel, myProfile, myAudioPath As String
    Private myPrior, l, l1, i, j As Integer
    ''' <summary>
    ''' Filled by FillVoiceList with installed voice descriptions at indices 0 to 10; unused slots
    ''' stay Nothing, which compares equal to "" and is skipped by the constructor's lookup.
    ''' </summary>
    Private voiceperson(10) As String
    Private strvoice As String
    Private Svoice As SpVoice
    Private Token As ISpeechObjectToken
    Private svsf As SpeechVoiceSpeakFlags
    Private sw As StreamReader
    Private person, speechtext, dummy As String
    Private vol, rat, vformat, perindex As Integer
    Private spfstream As SpFileStream
    Private group, forwardchannel As String
    ''' <summary>
    ''' Split replaces these arrays, so the declared sizes do not cap how many words or numbers a
    ''' request holds.
    ''' </summary>
    Private mes(20), mobnums(20) As String
    Private message, mobno, actmes As String
    Private forwardprior As Integer
    Private many As Boolean
    ''' <summary>
    ''' Stores voice descriptions in GetVoices order, so a slot's index is the same position later
    ''' passed to GetVoices.Item when speaking.
    ''' </summary>
    Private Sub FillVoiceList()
        i = 0
        Svoice = New SpVoice
        For Each Token In Svoice.GetVoices
            strvoice = Token.GetDescription
            voiceperson(i) = strvoice
            i = i + 1
        Next
    End Sub
    Public Sub New(ByRef FolPath As String, ByVal AudioPath As String, ByVal Profile As String)
        If tcon1.State = ConnectionState.Closed Then tcon1.Open()
        myFolder = FolPath
        myProfile = Profile
        myAudioPath = AudioPath

        FillVoiceList()

        ' If no profile row matches, person, vol, rat and vformat keep their defaults of Nothing
        ' and 0.
        tcom1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        tcom1.Parameters.AddWithValue("?", If(myProfile, ""))
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read = True Then
            person = tdr1.Item("VPersonName")
            vol = tdr1.Item("volume")
            rat = tdr1.Item("rate")
            vformat = tdr1.Item("ftype")
        End If
        tdr1.Close()

        ' Finds the installed voice whose description equals the profile's person; with no match
        ' perindex stays 0, so the first installed voice is used.
        For i = 0 To voiceperson.GetUpperBound(0)
            If voiceperson(i) <> "" AndAlso person = voiceperson(i) Then
                perindex = i
                Exit For
            End If
        Next

    End Sub
    Public Sub CheckForwardDir()
        d = New DirectoryInfo(myFolder)
        ' Reset once per call so FindNextNo is queried only for the first inbox and outbox insert;
        ' later rows just increment the cached number.
        ono = -1 : ino = -1

        ' Each pass rescans the folder, then sleeps one second; any exception abandons the rest of
        ' the pass, and files not yet deleted are picked up again on the next pass.
        Do
            Try

                If d.GetFiles("*.txt").Length > 0 Then
                    For Each f In d.GetFiles("*.txt")
                        fullname = f.FullName
                        filename = f.Name
                        sr = New StreamReader(fullname)
                        afile = sr.ReadToEnd
                        afile = Trim(afile)
                        ' actmes keeps the whole trimmed request, including the destination list,
                        ' for the inbox row.
                        actmes = afile
                        sr.Close()
                        If afile = "" Then
                            f.Delete()
                            GoTo NextFile
                        End If
                        ' The caller number comes from the file name after "+91" is removed, e.g.
                        ' "+910123456789_2.txt" becomes "0123456789_2.txt", from which CheckMobile
                        ' yields "0123456789".
                        filename = filename.Replace("+91", "")
                        filename = filename.Trim
                        CheckMobile()
                        If flag = True Then
                            f.Delete()
                            GoTo NextFile
                        End If
                        mobile = filename1
                        group = ""
                        ' Files from numbers without a contactmaster row, or whose group has no
                        ' forwardgroup row, are deleted without being queued.
                        tcom1 = New OleDbCommand("select * from contactmaster where mobileno='" & mobile & "' ", tcon1)
                        tdr1 = tcom1.ExecuteReader
                        If tdr1.Read = True Then
                            group = tdr1.Item("groupname")
                        End If
                        tdr1.Close()
                        If group <> "" Then
                            tcom2 = New OleDbCommand("select * from forwardgroup where groupname=? ", tcon1)
                            tcom2.Parameters.AddWithValue("?", group)
                            tdr2 = tcom2.ExecuteReader
                            If tdr2.Read = True Then
                                forwardchannel = tdr2.Item("channel")
                                forwardprior = tdr2.Item("priority")
                            Else
                                tdr2.Close()
                                f.Delete()
                                GoTo NextFile
                            End If
                            tdr2.Close()
                        Else
                            f.Delete()
                            GoTo NextFile
                        End If

                        many = False
                        ' The first space-separated word is the destination; a comma makes it a
                        ' list, e.g. "111,222 Hello" gives mobnums {"111","222"} and message
                        ' "Hello".
                        mes = ((afile).Split(New Char() {" "c}))
                        If (mes(0)).Contains(",") Then
                            mobnums = (mes(0).Split(New Char() {","c}))
                            many = True
                        End If

                        ' With no space, IndexOf returns -1, so Substring(0) makes the whole text
                        ' the message.
                        message = afile.Substring(afile.IndexOf(" ") + 1)
                        ' A message naming a .txt file has that file's text spoken into a new
                        ' .wav, and message is replaced by the wav path so outbox rows carry
                        ' audio; a path without "/" is prefixed with myAudioPath.
                        If LCase(message).Contains(".txt") Then
                            If Not message.Contains("/") Then message = message.Insert(0, myAudioPath)
                            If File.Exists(message) = True Then
                                sw = New StreamReader(message)
                                speechtext = sw.ReadToEnd
                                sw.Close()
                                ' The wav is placed beside the text file and named from the caller
                                ' number and the current time, with "/", ":" and spaces turned
                                ' into "_"; the result of FreeFileName is the path used.
                                dummy = FreeFileName(message.Substring(0, message.LastIndexOfAny(New Char() {"\"c, "/"c})) & "\" & mobile & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                message = dummy
                                Svoice = New SpVoice
                                spfstream = New SpFileStream
                                ' Format, rate, volume and voice come from the profile loaded by
                                ' the constructor; the stream is closed after Speak to finish
                                ' writing the file.
                                spfstream.Format.Type = vformat
                                spfstream.Open(message, SpeechStreamFileMode.SSFMCreateForWrite)
                                Svoice.AudioOutputStream = spfstream
                                Svoice.Rate = rat
                                Svoice.Volume = vol
                                Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                Svoice.Speak(speechtext, svsf)
                                spfstream.Close()
                            Else
                                f.Delete()
                                GoTo NextFile
                            End If
                        ElseIf LCase(message).Contains(".wav") Then
                            ' A .wav message is kept as a path and only checked to exist; a
                            ' missing file discards the request.
                            If Not message.Contains("/") Then message = message.Insert(0, myAudioPath)
                            If File.Exists(message) = False Then
                                f.Delete()
                                GoTo NextFile
                            End If
                        ElseIf LCase(message).Contains(".txt") = False And LCase(message).Contains(".wav") = False Then
                            ' Any other message is itself spoken into RecordedFiles under AppPath,
                            ' using the same naming scheme.
                            speechtext = message
                            dummy = FreeFileName(AppPath & "/RecordedFiles/" & mobile & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                            message = dummy
                            Svoice = New SpVoice
                            spfstream = New SpFileStream
                            spfstream.Format.Type = vformat
                            spfstream.Open(message, SpeechStreamFileMode.SSFMCreateForWrite)
                            Svoice.AudioOutputStream = spfstream
                            Svoice.Rate = rat
                            Svoice.Volume = vol
                            Svoice.Voice = Svoice.GetVoices.Item(perindex)
                            Svoice.Speak(speechtext, svsf)
                            spfstream.Close()
                        End If

                        If ino = -1 Then
                            ino = FindNextNo("inbox")
                        Else
                            ino = ino + 1
                        End If

                        ' One inbox row per request, after any synthesis has finished.
                        tcom2 = New OleDbCommand("insert into inbox values(" & ino & ",'" & mobile & "','" & Rep(actmes) & "','" & myChannel & "','" & Now & "',0,False,'CALL_END',' ','AutoReply',' ')", tcon1)
                        tcom2.ExecuteNonQuery()

                        ' Each destination gets its own outbox row with a consecutive number, the
                        ' resolved message or wav path, and the group's channel and priority.
                        If many = True Then
                            For j = 0 To UBound(mobnums)
                                mobno = mobnums(j)
                                pname = FindName(mobno)
                                If ono = -1 Then
                                    ono = FindNextNo("outbox")
                                Else
                                    ono = ono + 1
                                End If
                                tcom3 = New OleDbCommand("insert into outbox values(" & ono & ",?,?,'" & Rep(message) & "',?,'" & Now & "'," & forwardprior & ",0) ", tcon1)
                                tcom3.Parameters.AddWithValue("?", If(mobno, ""))
                                tcom3.Parameters.AddWithValue("?", If(pname, ""))
                                tcom3.Parameters.AddWithValue("?", If(forwardchannel, ""))
                                tcom3.ExecuteNonQuery()
                            Next
                        Else
                            ' Without a comma, the whole first word is the single destination.
                            mobno = mes(0)
                            pname = FindName(mobno)
                            If ono = -1 Then
                                ono = FindNextNo("outbox")
                            Else
                                ono = ono + 1
                            End If
                            tcom3 = New OleDbCommand("insert into outbox values(" & ono & ",?,?,'" & Rep(message) & "',?,'" & Now & "'," & forwardprior & ",0) ", tcon1)
                            tcom3.Parameters.AddWithValue("?", If(mobno, ""))
                            tcom3.Parameters.AddWithValue("?", If(pname, ""))
                            tcom3.Parameters.AddWithValue("?", If(forwardchannel, ""))
                            tcom3.ExecuteNonQuery()
                        End If

                        ' The request file is removed only after all rows are written, so a
                        ' failure earlier leaves it in place for the next pass.
                        f.Delete()
                        If fOutFlag = True Then Exit Sub
NextFile:           Next
                    If fOutFlag = True Then Exit Sub
                End If
                Threading.Thread.Sleep(1000)
            Catch ex As Exception
                If fOutFlag = True Then Exit Sub
                Threading.Thread.Sleep(1000)
            End Try
        Loop Until fOutFlag

    End Sub
    ''' <summary>
    ''' Sets flag True to reject the name, otherwise leaves the caller number in filename1. The part
    ''' before the first "." must be at least 10 characters, a longer part containing "_" is cut at
    ''' the first "_", and every remaining character must be a digit (ASCII 48 to 57). E.g.
    ''' "0123456789_3" is longer than 10 and has "_", so it becomes "0123456789".
    ''' </summary>
    Public Sub CheckMobile()
        filename1 = Trim(Mid(filename, 1, InStr(1, filename, ".") - 1))
        l = Len(filename1)
        If l < 10 Then
            flag = True
        Else
            If l > 10 AndAlso InStr(1, filename1, "_") > 0 Then
                filename1 = Trim(Mid(filename1, 1, InStr(1, filename1, "_") - 1))
                l = Len(filename1)
            Else
                filename1 = filename
                filename1 = Trim(Mid(filename, 1, InStr(1, filename, ".") - 1))
                l = Len(filename1)
            End If
            flag = False
            ' A single non-digit anywhere rejects the name, e.g. "01234A6789".
            For i = 1 To l
                c = Mid(filename1, i, 1)
                If Asc(c) < 48 Or Asc(c) > 57 Then
                    flag = True
                End If
            Next
        End If

    End Sub
End Class
