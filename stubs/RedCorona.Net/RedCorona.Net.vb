' Stand-in for the RedCorona.Net HTTP server library, which no registry serves. It hands on to the framework's
' HttpListener: each request goes to the handlers in turn, and the Content of the first that returns True is sent;
' a request that no handler takes gets a plain not-found answer.
Imports System.Collections
Imports System.Net
Imports System.Text
Imports System.Threading

Namespace RedCorona.Net

    Public Class Server
        Friend ReadOnly Listener As New HttpListener

        Public Sub New(port As Integer)
            Listener.Prefixes.Add("http://*:" & port & "/")
            Listener.Start()
        End Sub

        Public Sub Close()
            Listener.Close()
        End Sub
    End Class

    Public Class HttpServer
        Public ReadOnly Property Server As Server
        Public ReadOnly Property Handlers As New ArrayList

        Public Sub New(s As Server)
            Server = s
            Dim t As New Thread(AddressOf Listen) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Listen()
            While Server.Listener.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = Server.Listener.GetContext()
                Catch ex As Exception
                    Exit While
                End Try
                Dim request As New HttpRequest With {.Url = ctx.Request.RawUrl}
                For Each key As String In ctx.Request.QueryString.AllKeys
                    If key IsNot Nothing Then request.Query(key) = ctx.Request.QueryString(key)
                Next
                Dim response As New HttpResponse
                Dim taken As Boolean = False
                For Each h As SubstitutingFileReader In Handlers
                    Try
                        taken = h.Process(Me, request, response)
                    Catch ex As Exception
                        response.Content = ex.Message
                        taken = True
                    End Try
                    If taken Then Exit For
                Next
                If Not taken Then
                    ctx.Response.StatusCode = 404
                    response.Content = "Not Found"
                End If
                Dim body As Byte() = Encoding.UTF8.GetBytes(If(response.Content, ""))
                ctx.Response.ContentType = "text/html; charset=utf-8"
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            End While
        End Sub
    End Class

    Public Class HttpRequest
        ''' <summary>The path of the request with its query, as sent.</summary>
        Public Property Url As String
        ''' <summary>The query's values by key; an absent key reads as Nothing.</summary>
        Public ReadOnly Property Query As New Hashtable
    End Class

    Public Class HttpResponse
        Public Property Content As String
    End Class

    Public Class SubstitutingFileReader
        Public Overridable Function Process(server As HttpServer, request As HttpRequest, response As HttpResponse) As Boolean
            Return False
        End Function
    End Class

End Namespace
