Imports System.IO
Imports System.Net
Imports System.Data.OleDb
Imports RedCorona.Net
Imports System.Web

''' <summary>
''' Answers HTTP requests that queue voice calls. The username and password are checked against
''' UserManagement, and the voice file named in the query is fetched over HTTP or HTTPS into the
''' WebFiles folder. For a "text" call, the fetched text is then spoken into a new wave file using
''' the SAPI voice picked by a voice profile. Next, one row per mobile number is written to outbox
''' for /SendVoiceCall or to schedule for /ScheduleVoiceCall, and the user's Credit is lowered by
''' the number of rows written. FindPersonIndex must run before the speech step, because the voice,
''' volume, rate and format it stores in instance fields are read there. Row keys come from
''' FindNextNo once per request and are then counted up in memory.
''' </summary>
Public Class MyHandler
    Inherits SubstitutingFileReader

    ''' <summary>
    ''' person is set by FindPersonIndex and speechtext by Process. Both are instance fields, so
    ''' they keep their values from the previous request until they are set again.
    ''' </summary>
    Dim person, speechtext, pfname As String
    ''' <summary>
    ''' These are filled from the voiceprofile row and the voice list. When no profile row or voice
    ''' matches, they keep their earlier values, which start at zero.
    ''' </summary>
    Dim vol, rat, vformat, perindex As Integer
    Dim spfstream As SpeechLib.SpFileStream
    Dim i As Integer
    ''' <summary>
    ''' FillVoiceList writes one slot per installed voice, in GetVoices order, so at most 11 voices
    ''' fit in indexes 0 to 10.
    ''' </summary>
    Dim voiceperson(10) As String ' To Store All Voice People
    Dim strvoice As String
    Dim Svoice As SpeechLib.SpVoice
    Dim Token As SpeechLib.ISpeechObjectToken
    ''' <summary>
    ''' Nothing here assigns svsf, so Speak receives the enum's zero value, the default flags, and
    ''' returns once the text has been spoken.
    ''' </summary>
    Dim svsf As SpeechLib.SpeechVoiceSpeakFlags

    ''' <summary>
    ''' Returns the highest autono in the table plus one, or 1 when the table is empty. For example,
    ''' if the largest autono is 41, it returns 42. The table name is joined into the SQL text, and
    ''' the callers here pass only "outbox" and "schedule".
    ''' </summary>
    Public Function FindNextNo(ByVal tblname As String) As Integer
        com5 = New OleDbCommand("select autono from " & tblname & " order by autono desc", con)
        dr5 = com5.ExecuteReader
        If dr5.Read = False Then
            FindNextNo = 0
        Else
            FindNextNo = dr5.Item("autono")
        End If
        ' Closing the reader before returning frees the shared reader field for the next query on
        ' the connection.
        dr5.Close()
        FindNextNo = FindNextNo + 1
    End Function
    ''' <summary>
    ''' Slot i receives the description of voice i, so an index found in voiceperson can be passed
    ''' straight to GetVoices().Item. Slots beyond the installed voices keep whatever they held
    ''' before.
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
    ''' Loads the profile's person, volume, rate and format, then sets perindex to the first voice
    ''' slot whose description equals that person. A Nothing profile name is sent to the query as an
    ''' empty string.
    ''' </summary>
    Private Sub FindPersonIndex(ByVal pfname As String)
        com5 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        com5.Parameters.AddWithValue("@vprofilename", If(pfname, ""))
        dr5 = com5.ExecuteReader

        ' Only the first matching profile row is used.
        If dr5.Read() Then

            person = dr5.Item("VPersonName")
            vol = dr5.Item("volume")
            rat = dr5.Item("rate")
            vformat = dr5.Item("ftype")


        End If
        dr5.Close()
        ' The voice list is rebuilt on every lookup, so voices installed after startup are found
        ' too.
        FillVoiceList()

        ' This loop reuses the field i, which FillVoiceList has just used as its counter.
        For i = 0 To voiceperson.GetUpperBound(0)
            ' In Visual Basic, an unset slot compares equal to "", so empty slots are skipped
            ' here.
            If voiceperson(i) <> "" AndAlso person = voiceperson(i) Then
                perindex = i
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the number of bytes saved to localFilename. It returns 0 when the address is not an
    ''' absolute http or https URI, when any step throws, or when the body is empty.
    ''' </summary>
    Function DownloadFile(ByVal remoteFilename As String, ByVal localFilename As String) As Integer


        Dim Total As Integer = 0
        Dim responseStream As Stream = Nothing
        Dim fs As Stream = Nothing
        Dim response As WebResponse = Nothing

        Dim remoteUri As Uri = Nothing
        ' The scheme is checked before any request is made, so file paths and other schemes are
        ' never opened.
        If Not Uri.TryCreate(remoteFilename, UriKind.Absolute, remoteUri) OrElse _
           (remoteUri.Scheme <> Uri.UriSchemeHttp AndAlso remoteUri.Scheme <> Uri.UriSchemeHttps) Then
            Return Total
        End If

        Try
            ' Dim of HttpWebRequest.
            Dim request As WebRequest = WebRequest.Create(remoteUri)

            ' Connect and get the WebResponse.
            If Not request Is Nothing Then
                response = request.GetResponse()
                If Not response Is Nothing Then

                    ' Get Response Stream and Dim a File Stream.
                    responseStream = response.GetResponseStream()
                    ' File.Create replaces any existing file with the same name.
                    fs = File.Create(localFilename)

                    ' Dim a byte buffer.
                    Dim bArr(4096) As Byte
                    Dim size As Integer
                    ' The final Read returns 0, so the last Write adds nothing and the loop stops.
                    Do
                        size = responseStream.Read(bArr, 0, bArr.Length)
                        fs.Write(bArr, 0, size)
                        Total += size
                    Loop While size > 0


                End If
            End If

        Catch ex As Exception
            ' The error goes only to the console. Resetting Total makes the code below delete any
            ' partly written file.
            Console.WriteLine(ex.Message)
            Total = 0
        Finally
            ' Each stream is closed only if it was opened, so an early failure does not throw
            ' again here.
            If Not response Is Nothing Then response.Close()

            If Not responseStream Is Nothing Then responseStream.Close()

            If Not fs Is Nothing Then fs.Close()


        End Try
        ' A failed or empty download leaves no file behind, so it is fetched again next time.
        If Total = 0 AndAlso File.Exists(localFilename) Then File.Delete(localFilename)
        Return Total
    End Function
    ''' <summary>
    ''' Routes on the URL path, validates the user, prepares the voice file, queues the calls and
    ''' charges credit. Every reply is plain text set on response.Content.
    ''' </summary>
    Public Overrides Function Process(ByVal server As HttpServer, ByVal request As RedCorona.Net.HttpRequest, ByVal response As RedCorona.Net.HttpResponse) As Boolean

        Try

            Dim UserName As String
            Dim Password As String
            Dim strmobile As String
            Dim strtype As String
            Dim vfilename As String
            Dim priority As String
            Dim vprofile As String
            Dim sm As String
            Dim l As Integer
            Dim msgid As Integer
            Dim reqmsgid As Integer
            Dim com, com3 As OleDbCommand
            Dim dr2 As OleDbDataReader
            Dim credit As Integer
            Dim totalcredit As Integer
            Dim sendtextfilename As String
            Dim downloadedFileName As String
            Dim result As Integer
            ' Turning "?" and "&" into "=" and splitting on "=" leaves the path in s(0). For
            ' example, "/SendVoiceCall?username=a&password=b" yields s(0) = "/SendVoiceCall".
            Dim url As String = request.Url
            sm = url.Replace("?", "=")
            Dim result1 As String = sm.Replace("&", "=")
            Dim s() As String = result1.Split(New [Char]() {"="})
            Dim outputstr As String
            Dim vnumber As String
            ' Both downloaded files and generated wave files are placed in this folder under
            ' AppPath.
            sendtextfilename = AppPath & "\WebFiles\"
            Dim sentsucess As Integer

            outputstr = ""
            ' A value of -1 means no key has been fetched yet for outbox (msgid) or schedule (l).
            msgid = -1
            l = -1
            sentsucess = 0
            ' An empty path or the browser's icon request skips all handling and falls through, so
            ' the function returns its default False.
            If s(0) <> "" Then

                If s(0) <> "/favicon.ico" Then

                    UserName = request.Query("username")
                    Password = request.Query("password")
                    strmobile = request.Query("mobileno")  ' Numbers... can be send along with "," (Commas).
                    strtype = request.Query("typeofcall")
                    vfilename = request.Query("voice")
                    ' The file address is URL-decoded and then HTML-decoded. For example,
                    ' "%26amp%3B" becomes "&amp;" and then "&".
                    vfilename = HttpUtility.UrlDecode(vfilename)
                    vfilename = HttpUtility.HtmlDecode(vfilename)


                    ' In Visual Basic, an empty string equals Nothing, so an empty parameter
                    ' counts as missing just like an absent one.
                    If UserName = Nothing Or Password = Nothing Or strmobile = Nothing Or strtype = Nothing Or vfilename = Nothing Then
                        response.Content = "Incomplete Parameter."
                    Else

                        ' This matches only accounts whose validity lies after now and whose
                        ' credit is above 0. Any other account falls to the branch below, which
                        ' reports the reason.
                        com = New OleDbCommand("select * from UserManagement where UserName=? and UPassword=? and Validity > ? and Credit > 0", con)
                        com.Parameters.AddWithValue("@UserName", UserName)
                        com.Parameters.AddWithValue("@UPassword", Password)
                        com.Parameters.AddWithValue("@Validity", Now)
                        dr2 = com.ExecuteReader
                        If dr2.Read = True Then

                            ' The fifth column acts as the active flag; when it is false, nothing
                            ' is queued.
                            If dr2.GetValue(4) = True Then


                                ' An empty query value takes the account's sixth column. If
                                ' reading it throws, priority falls back to 1.
                                Try
                                    If request.Query("priority") = "" Then
                                        priority = dr2.GetValue(5)

                                    Else
                                        priority = request.Query("priority")
                                    End If
                                Catch ex As Exception
                                    priority = 1
                                End Try

                                Try
                                    ' An empty profile takes the account's eighth column; a
                                    ' failure leaves an empty name.
                                    If request.Query("profile") = "" Then
                                        vprofile = dr2.GetValue(7)
                                    Else
                                        vprofile = request.Query("profile")
                                    End If
                                Catch ex As Exception
                                    vprofile = ""
                                End Try
                                ' StrConv with 3 is proper case, so "male voice" becomes "Male
                                ' Voice" before the profile lookup.
                                vprofile = StrConv(vprofile, 3)

                                Try
                                    ' A msgid that cannot be converted to Integer throws inside
                                    ' the Try and becomes 0.
                                    If request.Query("msgid") = "" Then
                                        reqmsgid = 0
                                    Else
                                        reqmsgid = request.Query("msgid")
                                    End If
                                Catch ex As Exception
                                    reqmsgid = 0
                                End Try

                                ' For text calls, the file holds words to be spoken into a wave
                                ' file. For other types, the fetched file itself is queued.
                                If strtype.ToLower = "text" Then


                                    FindPersonIndex(vprofile)


                                    downloadedFileName = vfilename.Substring(vfilename.LastIndexOfAny(New Char() {"/"c, "\"c}) + 1)
                                    downloadedFileName = downloadedFileName.Insert(0, sendtextfilename)
                                    vnumber = vfilename & " " & downloadedFileName
                                    ' Text files are downloaded again on every request,
                                    ' overwriting any earlier copy with the same name.
                                    result = DownloadFile(vfilename, downloadedFileName)
                                    If result > 0 Then
                                        vfilename = downloadedFileName
                                    Else
                                        ' The account reader is closed before the early return so
                                        ' the connection can run later queries.
                                        dr2.Close()
                                        response.Content = "Invalid File."
                                        Return True
                                    End If
                                    Dim sr As StreamReader = New StreamReader(vfilename)
                                    speechtext = sr.ReadToEnd
                                    sr.Close()


                                    ' The wave name is built from the first 10 characters of the
                                    ' mobile list plus the current time, with "/", ":" and spaces
                                    ' turned into "_", so it contains only characters allowed in a
                                    ' file name.
                                    vfilename = FreeFileName(sendtextfilename & Left(strmobile, 10) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav")

                                    Svoice = New SpeechLib.SpVoice
                                    spfstream = New SpeechLib.SpFileStream

                                    ' The format has to be set before Open, so that the file is
                                    ' created in the profile's audio format.
                                    spfstream.Format.Type = vformat
                                    spfstream.Open(vfilename, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
                                    Svoice.AudioOutputStream = spfstream
                                    Svoice.Rate = rat
                                    Svoice.Volume = vol
                                    ' perindex indexes the same GetVoices order that FillVoiceList
                                    ' recorded.
                                    Svoice.Voice = Svoice.GetVoices().Item(perindex)
                                    Svoice.Speak(speechtext, svsf)

                                    ' Closing the stream finishes the wave file before its path is
                                    ' queued.
                                    spfstream.Close()
                                Else
                                    downloadedFileName = vfilename.Substring(vfilename.LastIndexOfAny(New Char() {"/"c, "\"c}) + 1)
                                    downloadedFileName = downloadedFileName.Insert(0, sendtextfilename)
                                    ' Non-text files are reused when a file with the same final
                                    ' name already exists, so two addresses ending in the same
                                    ' name share one cached copy.
                                    If Not File.Exists(downloadedFileName) Then

                                        vnumber = vfilename & " " & downloadedFileName
                                        result = DownloadFile(vfilename, downloadedFileName)
                                        If result > 0 Then
                                            vfilename = downloadedFileName
                                        Else
                                            dr2.Close()
                                            response.Content = "Invalid File."
                                            Return True
                                        End If

                                    Else
                                        vfilename = downloadedFileName
                                    End If
                                End If


                                ' Any path other than these two queues nothing, yet it still
                                ' reaches the credit update with a count of zero and reports
                                ' success.
                                If s(0) = "/SendVoiceCall" Then


                                    ' Comma-separated numbers are capped by the account's fourth
                                    ' column, the same value the credit update lowers. For
                                    ' example, 5 numbers with a value of 3 queue only the first 3.
                                    If HttpUtility.UrlDecode(request.Query("mobileno")).Contains(",") Then

                                        Dim vnu As String() = HttpUtility.UrlDecode(request.Query("mobileno")).Split(",")
                                        credit = vnu.Length
                                        Dim validity As Integer = dr2.GetValue(3)
                                        If validity < credit Then
                                            totalcredit = dr2.GetValue(3)
                                        Else
                                            totalcredit = vnu.Length
                                        End If

                                        For i = 0 To totalcredit - 1
                                            strmobile = vnu(i)
                                            If msgid = -1 Then
                                                ' The key is read from the table once and then
                                                ' incremented in memory. For example, if the largest
                                                ' key is 41, three numbers get 42, 43 and 44.
                                                msgid = FindNextNo("outbox")

                                            Else
                                                msgid = msgid + 1
                                            End If
                                            ' Column order is key, number, blank, file path,
                                            ' "Channel1", the current time, priority and the
                                            ' caller's msgid. Priority is passed as a parameter.
                                            com = New OleDbCommand("insert into outbox values(" & msgid & ",'" & Rep(strmobile) & "',' ','" & Rep(vfilename) & "','Channel1','" & Now & "',?," & reqmsgid & ") ", con)
                                            com.Parameters.AddWithValue("@priority", priority)
                                            com.ExecuteNonQuery()
                                            sentsucess = sentsucess + 1
                                        Next

                                    Else
                                        ' A single number is queued exactly as it arrived in the
                                        ' query.
                                        credit = 1
                                        If msgid = -1 Then
                                            msgid = FindNextNo("outbox")

                                        Else
                                            msgid = msgid + 1
                                        End If

                                        com = New OleDbCommand("insert into outbox values(" & msgid & ",'" & Rep(strmobile) & "',' ','" & Rep(vfilename) & "','Channel1','" & Now & "',?," & reqmsgid & ") ", con)
                                        com.Parameters.AddWithValue("@priority", priority)
                                        com.ExecuteNonQuery()
                                        sentsucess = sentsucess + 1

                                    End If
                                ElseIf s(0) = "/ScheduleVoiceCall" Then


                                    ' Date and time are stored as decoded text. Missing values are
                                    ' stored as empty strings.
                                    Dim datee As String = request.Query("date")
                                    datee = HttpUtility.UrlDecode(datee)
                                    Dim tim As String = request.Query("time")
                                    tim = HttpUtility.UrlDecode(tim)


                                    If HttpUtility.UrlDecode(request.Query("mobileno")).Contains(",") Then

                                        Dim vnu As String() = HttpUtility.UrlDecode(request.Query("mobileno")).Split(",")
                                        credit = vnu.Length
                                        Dim validity As Integer = dr2.GetValue(3)
                                        If validity < credit Then
                                            totalcredit = dr2.GetValue(3)
                                        Else
                                            totalcredit = vnu.Length
                                        End If

                                        For i = 0 To totalcredit - 1
                                            strmobile = vnu(i)
                                            If l = -1 Then
                                                l = FindNextNo("schedule")

                                            Else
                                                l = l + 1
                                            End If
                                            ' Each schedule row starts as 'UnProcessed' and uses
                                            ' its own key sequence, separate from outbox.
                                            com = New OleDbCommand("insert into schedule values(" & l & ",'" & Rep(strmobile) & "',' ','" & Rep(vfilename) & "','Channel1',?,?,?,'UnProcessed') ", con)
                                            com.Parameters.AddWithValue("@priority", priority)
                                            com.Parameters.AddWithValue("@date", If(datee, ""))
                                            com.Parameters.AddWithValue("@time", If(tim, ""))
                                            com.ExecuteNonQuery()
                                            sentsucess = sentsucess + 1
                                        Next

                                    Else
                                        credit = 1
                                        If l = -1 Then
                                            l = FindNextNo("schedule")

                                        Else
                                            l = l + 1
                                        End If

                                        com = New OleDbCommand("insert into schedule values(" & l & ",'" & Rep(strmobile) & "',' ','" & Rep(vfilename) & "','Channel1',?,?,?,'UnProcessed') ", con)
                                        com.Parameters.AddWithValue("@priority", priority)
                                        com.Parameters.AddWithValue("@date", If(datee, ""))
                                        com.Parameters.AddWithValue("@time", If(tim, ""))
                                        com.ExecuteNonQuery()
                                        sentsucess = sentsucess + 1
                                    End If

                                End If

                                ' The new credit is the fourth column minus the rows queued. For
                                ' example, 10 minus 3 is stored as "7".
                                Dim sms As Integer = dr2.GetValue(3)
                                com3 = New OleDbCommand("UPDATE UserManagement SET Credit='" & Val(sms - sentsucess) & "' WHERE UserName=?", con)
                                com3.Parameters.AddWithValue("@UserName", UserName)
                                com3.ExecuteNonQuery()

                                response.Content = "Submitted Successfully..."

                            Else
                                response.Content = "InActive User"
                            End If
                            dr2.Close()
                        Else

                            ' The first reader is closed before the same variable is reused for a
                            ' lookup by name and password only, which finds out why the first
                            ' query matched nothing.
                            dr2.Close()
                            com = New OleDbCommand("select * from UserManagement where UserName=? and UPassword=?", con)
                            com.Parameters.AddWithValue("@UserName", UserName)
                            com.Parameters.AddWithValue("@UPassword", Password)
                            dr2 = com.ExecuteReader
                            If dr2.Read = True Then
                                ' Compares the first two columns with the supplied name and
                                ' password.
                                Dim res As Boolean = dr2.GetValue(0) = UserName And dr2.GetValue(1) = Password
                                If res = True Then
                                    ' An expired validity gives a message and sets CheckActive to
                                    ' False.
                                    If dr2.GetValue(2) > Now = False Then
                                        outputstr = "Your Validity is Expired"
                                        Dim com2 As OleDbCommand
                                        com2 = New OleDbCommand("Update UserManagement SET CheckActive=False WHERE UserName=?", con)
                                        com2.Parameters.AddWithValue("@UserName", UserName)
                                        com2.ExecuteNonQuery()
                                        com2.Dispose()
                                    End If
                                    ' When validity and credit both fail, this message replaces
                                    ' the validity message.
                                    If dr2.GetValue(3) > 0 = False Then
                                        outputstr = "Your Credit Is 0"
                                        Dim com2 As OleDbCommand
                                        com2 = New OleDbCommand("Update UserManagement SET CheckActive=False WHERE UserName=?", con)
                                        com2.Parameters.AddWithValue("@UserName", UserName)
                                        com2.ExecuteNonQuery()
                                        com2.Dispose()
                                    End If
                                    response.Content = outputstr
                                End If
                                dr2.Close()
                            Else
                                ' Reached when no row has this name and password at all.
                                response.Content = "Invalid User Name Or Password"
                            End If


                        End If
                    End If
                    ' Every request that reaches parameter handling returns True, whatever the
                    ' reply says.
                    Return True
                End If
            End If

        Catch ex As Exception
            ' The server thread shows no dialog; the caller gets the error as the reply.
            Console.WriteLine(ex.Message + ex.StackTrace)
            response.Content = ex.Message
            Return True
        End Try
    End Function
End Class
