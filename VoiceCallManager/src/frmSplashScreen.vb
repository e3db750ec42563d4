Public Class frmSplashScreen

    ''' <summary>
    ''' What runs before the main window: the database, the licence check, the channel names and
    ''' the call logs. The splash then hides rather than closes, because closing the main form
    ''' ends the program.
    ''' </summary>
    Private Sub frmSplashScreen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()
        Connect()
        Licence = CreateObject("activelock1884.ActiveLock")
        Licence.SoftwareName = "VoiceCallManager"
        isRegisteredUser = Licence.RegisteredUser
        ReadChannels()
        For i As Integer = 1 To 10
            VoiceLog(i) = ""
        Next
        ObjMDI = New MDIParent
        ObjMDI.Show()
        Me.Hide()
    End Sub
End Class
