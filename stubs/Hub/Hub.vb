' Stand-in for the remote message-hub web service that the Outbox From Web screen logs in to and WebRead fetches
' voice-call jobs from (the program calls it at http://sms.example:8080 and http://www.messagehub.example:8080; a hosts
' entry points those names at this machine). Run: mono Hub.exe FOLDER [PORT]. FOLDER/accounts.txt holds the accounts
' it knows, a "user,password" line each; FOLDER/<user>.jobs holds that account's queued jobs, a
' "number[,number...]|message" line each, handed out (and removed) up to the fetch size a request.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web

Module Hub
    Private Folder As String

    Sub Main(ByVal args() As String)
        Folder = args(0)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & If(args.Length > 1, args(1), "8080") & "/BlackBerryWebSMS/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As String
            Using r As New StreamReader(context.Request.InputStream)
                body = r.ReadToEnd()
            End Using
            Dim reply As String = ""
            If context.Request.Url.AbsolutePath.EndsWith("/Mobilelogin.jsp") Then
                Dim form As Specialized.NameValueCollection = HttpUtility.ParseQueryString(body)
                If Known(form("username"), form("password")) Then context.Response.AddHeader("success", "success")
            ElseIf context.Request.Url.AbsolutePath.EndsWith("/MobileFileCreator.jsp") Then
                ' The body is "user,password,device id,fetch size".
                Dim f As String() = body.Split(","c)
                If f.Length >= 4 AndAlso Known(f(0), f(1)) Then reply = Jobs(f(0), CInt(Val(f(3))))
            Else
                context.Response.StatusCode = 404
            End If
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Known(ByVal user As String, ByVal password As String) As Boolean
        Dim accounts As String = Path.Combine(Folder, "accounts.txt")
        Return File.Exists(accounts) AndAlso File.ReadAllLines(accounts).Contains(user & "," & password)
    End Function

    ''' <summary>Up to count queued jobs, each as "STTARTT?numbers,job id,mmsgg=message=ENND".</summary>
    Private Function Jobs(ByVal user As String, ByVal count As Integer) As String
        Dim file As String = Path.Combine(Folder, user & ".jobs")
        If Not IO.File.Exists(file) Then Return ""
        Dim lines As List(Of String) = IO.File.ReadAllLines(file).Where(Function(l) l.Contains("|")).ToList()
        Dim taken As List(Of String) = lines.Take(count).ToList()
        IO.File.WriteAllLines(file, lines.Skip(taken.Count))
        Dim reply As New StringBuilder
        For Each job As String In taken
            Dim bar As Integer = job.IndexOf("|")
            reply.Append("STTARTT?" & job.Substring(0, bar) & "," & Guid.NewGuid().ToString("N") & ",mmsgg=" & job.Substring(bar + 1) & "=ENND")
        Next
        Return reply.ToString()
    End Function
End Module
