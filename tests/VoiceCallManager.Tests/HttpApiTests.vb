Imports System.IO
Imports System.Net
Imports System.Threading
Imports VoiceCallManager
Imports Xunit

''' <summary>The HTTP API as HTTP Settings starts it, asked over loopback; voice files come from a local file server.</summary>
<Collection("database")>
Public Class HttpApiTests
    ''' <summary>
    ''' Answers each request until files.Close makes GetContext throw, which ends the loop. "/a.wav"
    ''' returns 100 zero bytes, "/t.txt" returns a short ASCII text, and any other path returns an
    ''' empty body.
    ''' </summary>
    Private Shared Sub Serve(ByVal files As HttpListener)
        Do
            Dim c As HttpListenerContext
            Try
                c = files.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim body As Byte() = If(c.Request.Url.AbsolutePath = "/a.wav", New Byte(99) {}, If(c.Request.Url.AbsolutePath = "/t.txt", Text.Encoding.ASCII.GetBytes("Hello from the API"), New Byte() {}))
            c.Response.OutputStream.Write(body, 0, body.Length)
            c.Response.Close()
        Loop
    End Sub

    <Fact>
    Public Sub SendAndScheduleCallsAndTheRefusals()
        OpenMain()
        ' Voice profile P, which both users below name in their last field.
        Exec("insert into voiceprofile values('P','English_(Great_Britain)',0,100,'8kHz 16 Bit Mono',6)")
        ' User u is valid far into the future, with a credit of 5.
        Exec("insert into UserManagement values('u','p','12/31/2099',5,True,2,' ','P')")
        ' User old has a validity long past.
        Exec("insert into UserManagement values('old','p','01/01/2000',5,True,2,' ','P')")
        Dim files As New HttpListener
        files.Prefixes.Add("http://127.0.0.1:18432/")
        files.Start()
        ' As a background thread it does not keep the test process alive once the test ends.
        Dim t As New Thread(Sub() Serve(files)) With {.IsBackground = True}
        t.Start()
        Dim f As New frmHttpSettings
        f.Show()
        Directory.CreateDirectory(Path.Combine(AppPath, "WebFiles"))
        f.txtPortNumber.Text = "18433"
        f.btnStart.PerformClick()
        Dim web As New WebClient
        Dim ask As Func(Of String, String) = Function(q) web.DownloadString("http://127.0.0.1:18433" & q)
        Dim audio As String = "&typeofcall=audio&voice=http://127.0.0.1:18432/a.wav"
        Try
            ' A comma-separated mobileno list gives one outbox row per number.
            Assert.Equal("Submitted Successfully...", ask("/SendVoiceCall?username=u&password=p&mobileno=9000000001,9000000002&msgid=12" & audio))
            ' Both rows carry priority 2 and the msgid given in the request.
            Assert.Equal({"9000000001|2|12", "9000000002|2|12"}, Rows("select mobileno,priority,messageid from outbox order by mobileno"))
            ' Credit drops from 5 to 3, one per number.
            Assert.Equal({"3"}, Rows("select credit from UserManagement where username='u'"))
            Assert.Equal("Submitted Successfully...", ask("/ScheduleVoiceCall?username=u&password=p&mobileno=9000000003&typeofcall=text&voice=http://127.0.0.1:18432/t.txt&date=12/31/2030&time=10:30:00"))
            Dim row() As String = Rows("select mobileno,audiopath,scheduledate,scheduletime,status from schedule")(0).Split("|"c)
            Assert.Equal({"9000000003", "12/31/2030", "10:30:00", "UnProcessed"}, {row(0), row(2), row(3), row(4)})
            ' The stored audio file is over 1000 bytes, far more than the short text fetched, so
            ' the text call was turned into audio. Backslashes are swapped so the path opens on
            ' this platform.
            Assert.True(New FileInfo(row(1).Replace("\", "/")).Length > 1000)
            Assert.Equal("Submitted Successfully...", ask("/SendVoiceCall?username=u&password=p&mobileno=100&typeofcall=text&voice=http://127.0.0.1:18432/t.txt"))
            Assert.Equal("Invalid User Name Or Password", ask("/SendVoiceCall?username=u&password=x&mobileno=1" & audio))
            Assert.Equal("Your Validity is Expired", ask("/SendVoiceCall?username=old&password=p&mobileno=1" & audio))
            ' A login refused as expired also sets checkactive to False.
            Assert.Equal({"False"}, Rows("select checkactive from UserManagement where username='old'"))
            ' Without mobileno the request is refused.
            Assert.Equal("Incomplete Parameter.", ask("/SendVoiceCall?username=u&password=p" & audio))
            ' A random file name gets an empty body from Serve, which the API refuses.
            Assert.Equal("Invalid File.", ask("/SendVoiceCall?username=u&password=p&mobileno=1&typeofcall=audio&voice=http://127.0.0.1:18432/" & Guid.NewGuid().ToString("N") & ".wav"))
        Finally
            ' Stops the API and closes the file server even when an assertion fails, freeing both
            ' ports.
            f.btnStop.PerformClick()
            files.Close()
            f.Close()
            ObjMDI.Hide()
        End Try
    End Sub
End Class
