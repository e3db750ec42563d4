Public Class frmAboutUs1

    ''' <summary>The about box: the program's name and version, and its licence state.</summary>
    Private Sub frmAboutUs1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The main window's own title, without the " - [child]" part that an open maximized window adds.
        lblabout.Text = Split(ObjMDI.Text, " - [")(0) & vbCrLf & "Version " & Application.ProductVersion & vbCrLf & vbCrLf & _
            "Queues voice calls (audio files or text-to-speech) and dials them through GSM modems." & vbCrLf & vbCrLf & _
            If(isRegisteredUser, "Registered", "Unregistered (trial)")
    End Sub

    Private Sub cmdok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdok.Click
        Me.Close()
    End Sub
End Class
