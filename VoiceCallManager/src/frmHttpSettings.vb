' Lets the user choose a port, saves it to Settings.txt in the application folder, and starts or
' stops an HttpServer from RedCorona.Net that has a MyHandler attached. The form-level values http
' and http_flag hold the server and its running state between openings of the form. On load, the
' saved port is restored and the buttons are set to match a server that is already running.
Imports RedCorona.Net
Imports System.Net.Sockets
Public Class frmHttpSettings
    Private Sub frmHttpSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The case-insensitive removal of "\bin\debug" makes debug runs use the project folder,
        ' e.g. "C:\App\bin\Debug" becomes "C:\App".
        AppPath = Replace(Application.StartupPath, "\bin\debug", "", 1, -1, CompareMethod.Text)
        RestoreFromFile()
        If http_flag = True Then
            btnStart.Enabled = False
            btnStop.Enabled = True
            btnClose.Enabled = True
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Try

            If Not txtPortNumber.Text = "" Then
                Call SaveToFile()
                ' Val reads leading digits and ignores the rest, so "80ab" gives port 80.
                http = New HttpServer(New Server(CInt(Val(txtPortNumber.Text))))
                http.Handlers.Add(New MyHandler())

                btnStart.Enabled = False
                btnStop.Enabled = True
                btnClose.Enabled = True
                http_flag = True
            Else
                MsgBox("Please Enter Port Number...", MsgBoxStyle.Information, "Information")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Try
            ' Closing the underlying Server stops listening, and clearing http_flag lets Start
            ' build a fresh server.
            http.Server.Close()
            btnStop.Enabled = False
            btnStart.Enabled = True
            btnClose.Enabled = True
            http_flag = False
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub

    Sub SaveToFile()
        Dim fs_output As New System.IO.StreamWriter(AppPath & "\Settings.txt")
        fs_output.WriteLine(txtPortNumber.Text)
        fs_output.Close()
    End Sub
    Sub RestoreFromFile()
        Dim fs_output As New System.IO.FileInfo(AppPath & "\Settings.txt")
        If fs_output.Exists = True Then

            Dim fs As New System.IO.StreamReader(AppPath & "\Settings.txt")
            ' Only the first line of the file is used as the port.
            txtPortNumber.Text = fs.ReadLine()

            fs.Close()
        Else

            txtPortNumber.Text = ""

        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
