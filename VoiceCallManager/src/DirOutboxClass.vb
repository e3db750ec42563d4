' Polls a folder for .txt request files, each named after a mobile number and holding a script
' path, a WAV path or the words to speak, and turns each accepted request into an outbox row. The
' constructor opens the connection, loads the installed voice names and reads the named profile's
' voice, volume, rate and format. CheckOutboxDir then loops, calling CheckMobile on each file
' name, synthesizing a WAV with the profile settings where needed, inserting the row and deleting
' the request file. The loop ends only when dOutFlag is set; it is checked after each inserted
' row, after each pass and after each error.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.IO

Public Class DirOutboxClass
    Dim tcon1 As New OleDbConnection(ConStr)
    Dim tcom1, tcom2, tcom3 As OleDbCommand
    Dim tdr1, tdr2, tdr3 As OleDbDataReader
    Dim d As DirectoryInfo
    Dim f As FileInfo
    Dim sr As StreamReader
    ''' <summary>
    ''' Set by CheckMobile: True means the file name is not a usable mobile number and the request
    ''' is deleted unread.
    ''' </summary>
    Dim flag As Boolean
    Dim afile As String
    Dim fullname As String
    Dim filename As String
    Dim filename1 As String
    Dim mobile As String
    Dim c As String
    Dim pname As String
    ''' <summary>
    ''' Outbox number for the next row: -1 until the first accepted file of a CheckOutboxDir call,
    ''' then raised by one locally for later files.
    ''' </summary>
    Dim ono As Integer
    Dim myFolder As String
    Private myChannel As String
    Private myProfile As String
    Private myAudioPath As String
    Private myPrior As Integer
    Dim l As Integer
    Dim l1 As Integer
    Dim i As Integer
    ''' <summary>
    ''' Voice descriptions in GetVoices order, so an index here is also the index passed to
    ''' GetVoices().Item when speaking; there are 11 slots, 0 to 10.
    ''' </summary>
    Dim voiceperson(10) As String
    Dim strvoice As String
    Private Svoice As SpeechLib.SpVoice
    Private Token As SpeechLib.ISpeechObjectToken
    Private svsf As SpeechLib.SpeechVoiceSpeakFlags
    Private sw As StreamReader
    Private person As String
    Private speechtext As String
    Private dummy As String
    Private vol As Integer
    Private rat As Integer
    Private vformat As Integer
    ''' <summary>
    ''' Index of the profile's voice; it stays 0, the first voice, when no description matches.
    ''' </summary>
    Private perindex As Integer
    Private spfstream As SpeechLib.SpFileStream
    Private Sub FillVoiceList()
        i = 0
        Svoice = New SpeechLib.SpVoiceClass
        For Each Token In Svoice.GetVoices("", "")
            strvoice = Token.GetDescription(0)
            voiceperson(i) = strvoice
            i = i + 1
        Next
    End Sub

    ''' <summary>
    ''' FillVoiceList must run before the profile lookup, because the matching loop below searches
    ''' voiceperson. With no profile row, person, vol, rat and vformat keep their defaults and
    ''' perindex stays 0.
    ''' </summary>
    Sub New(ByRef FolPath As String, ByVal AudioPath As String, ByVal Channel As String, ByVal Priority As Integer, ByVal Profile As String)
        If tcon1.State = ConnectionState.Closed Then
            tcon1.Open()
        End If
        myFolder = FolPath
        myChannel = Channel
        myPrior = Priority
        myProfile = Profile
        myAudioPath = AudioPath
        Call FillVoiceList()
        tcom1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        ' If(...) replaces Nothing with an empty string so the parameter always carries a value.
        tcom1.Parameters.AddWithValue("?", If(myProfile, ""))
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read = True Then
            person = tdr1.Item("VPersonName")
            vol = tdr1.Item("volume")
            rat = tdr1.Item("rate")
            vformat = tdr1.Item("ftype")
        End If
        tdr1.Close()
        ' Takes the first voice whose description equals the profile's person name and stops
        ' there.
        For i = 0 To voiceperson.GetUpperBound(0)
            If voiceperson(i) <> "" AndAlso person = voiceperson(i) Then
                perindex = i
                Exit Sub
            End If
        Next
    End Sub

    Sub CheckOutboxDir()
        d = New DirectoryInfo(myFolder)
        ono = -1
        While (True)
            Try
                ' The folder is listed again on every pass, so files dropped in while a pass runs
                ' are picked up on the next one.
                If d.GetFiles("*.txt").Length > 0 Then
                    For Each f In d.GetFiles("*.txt")
                        fullname = f.FullName
                        filename = f.Name
                        sr = New StreamReader(fullname)
                        afile = sr.ReadToEnd
                        afile = VB.Trim(afile)
                        sr.Close()
                        ' An empty or whitespace-only request is deleted and produces no row.
                        If afile = "" Then
                            f.Delete()
                            GoTo NextFile
                        End If
                        ' Strips "+91" from the name, so "+919876543210.txt" becomes
                        ' "9876543210.txt" before validation.
                        filename = filename.Replace("+91", "")
                        filename = filename.Trim
                        Call CheckMobile()
                        If flag = True Then
                            f.Delete()
                        Else
                            mobile = filename1
                            If ono = -1 Then
                                ' FindNextNo is queried once per CheckOutboxDir call; later rows
                                ' add 1 to the last number.
                                ono = FindNextNo("outbox")
                            Else
                                ono = ono + 1
                            End If
                            ' Content mentioning ".txt" is a script to synthesize. A bare file
                            ' name gets myAudioPath prepended as is: "msg.txt" with "C:\Audio\"
                            ' gives "C:\Audio\msg.txt".
                            If LCase(afile).Contains(".txt") Then
                                If afile.Contains("\") = False Then
                                    afile = afile.Insert(0, myAudioPath)
                                End If
                                If File.Exists(afile) Then
                                    sw = New StreamReader(afile)
                                    speechtext = sw.ReadToEnd
                                    sw.Close()
                                    ' The WAV is written beside the script as mobile_time.wav.
                                    ' Slashes, colons and spaces in the time are replaced with "_"
                                    ' so the name is a valid file name; a name taken in the same
                                    ' second gets _1, _2 and so on.
                                    dummy = FreeFileName(afile.Substring(0, afile.LastIndexOf("\")) & "\" & mobile & "_" & VB.Replace(VB.Replace(VB.Replace(VB.Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                    ' From here afile is the new WAV path, which is what the
                                    ' outbox row stores.
                                    afile = dummy & ""
                                    Svoice = New SpeechLib.SpVoiceClass
                                    spfstream = New SpeechLib.SpFileStreamClass
                                    ' The format type from the profile is set before Open, so the
                                    ' file is created in that format.
                                    spfstream.Format.Type = vformat
                                    spfstream.Open(afile, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                    Svoice.AudioOutputStream = spfstream
                                    Svoice.Rate = rat
                                    Svoice.Volume = vol
                                    Svoice.Voice = Svoice.GetVoices("", "").Item(perindex)
                                    Svoice.Speak(speechtext, svsf)
                                    ' Closing the stream finishes the WAV before its path is
                                    ' written to the outbox.
                                    spfstream.Close()
                                Else
                                    ' A missing script drops the request without a row.
                                    f.Delete()
                                    GoTo NextFile
                                End If
                            ElseIf LCase(afile).Contains(".wav") Then
                                If afile.Contains("\") = False Then
                                    afile = afile.Insert(0, myAudioPath)
                                End If
                                If Not File.Exists(afile) Then
                                    f.Delete()
                                    GoTo NextFile
                                End If
                            ElseIf (Not LCase(afile).Contains(".txt") And Not LCase(afile).Contains(".mp3") And Not LCase(afile).Contains(".wav")) Then
                                speechtext = afile
                                dummy = FreeFileName(AppPath & "/RecordedFiles/" & mobile & "_" & VB.Replace(VB.Replace(VB.Replace(VB.Now, "/", "_"), ":", "_"), " ", "_") & ".wav")
                                afile = dummy & ""
                                Svoice = New SpeechLib.SpVoiceClass
                                spfstream = New SpeechLib.SpFileStreamClass
                                spfstream.Format.Type = vformat
                                spfstream.Open(afile, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                Svoice.AudioOutputStream = spfstream
                                Svoice.Rate = rat
                                Svoice.Volume = vol
                                Svoice.Voice = Svoice.GetVoices("", "").Item(perindex)
                                Svoice.Speak(speechtext, svsf)
                                spfstream.Close()
                            End If
                            pname = FindName(mobile)
                            ' Columns in order: number, mobile, name, audio path, channel, time
                            ' and priority, plus a literal 0.
                            com = New OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", con)
                            com.Parameters.AddWithValue("?", ono)
                            com.Parameters.AddWithValue("?", mobile)
                            com.Parameters.AddWithValue("?", If(pname, ""))
                            com.Parameters.AddWithValue("?", afile)
                            com.Parameters.AddWithValue("?", If(myChannel, ""))
                            com.Parameters.AddWithValue("?", CStr(Now))
                            com.Parameters.AddWithValue("?", myPrior)
                            com.ExecuteNonQuery()
                            ' The request file is deleted only after the insert succeeds; if
                            ' anything throws earlier, the Catch leaves it in place and it is
                            ' tried again on the next pass.
                            f.Delete()
                            If dOutFlag Then Exit Sub
                        End If
NextFile:
                    Next
                    If dOutFlag Then Exit Sub
                End If
                If dOutFlag Then Exit Sub
                Thread.Sleep(1000)
            Catch ex As Exception
                ' Errors are swallowed; after a one-second pause the whole folder is scanned
                ' again.
                If dOutFlag Then Exit Sub
                Thread.Sleep(1000)
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Puts the part of filename before the first "." into filename1. Example: "9876543210_a.txt"
    ''' gives "9876543210_a", 12 characters with "_", cut to "9876543210", all digits, so flag is
    ''' False. "12345.txt" gives 5 characters, so flag is True.
    ''' </summary>
    Sub CheckMobile()
        filename1 = VB.Trim(VB.Mid(filename, 1, InStr(1, filename, ".") - 1))
        l = Len(filename1)
        If l < 10 Then
            flag = True
        Else
            Dim f As Boolean
            ' Only names longer than 10 characters that contain "_" are cut at the first
            ' underscore; "_" in a shorter name fails the digit check.
            If l > 10 AndAlso InStr(1, filename1, "_") > 0 Then
                f = True
            End If
            If f Then
                filename1 = VB.Trim(VB.Mid(filename1, 1, InStr(1, filename1, "_") - 1))
                l = Len(filename1)
            Else
                filename1 = filename
                filename1 = VB.Trim(VB.Mid(filename, 1, InStr(1, filename, ".") - 1))
                l = Len(filename1)
            End If
            flag = False
            For i = 1 To l
                c = VB.Mid(filename1, i, 1)
                ' Any character outside ASCII 48 to 57, the digits 0 to 9, rejects the name; the
                ' loop keeps going, but the result no longer changes.
                If Asc(c) < 48 Or Asc(c) > 57 Then
                    flag = True
                End If
            Next
        End If
    End Sub
End Class
