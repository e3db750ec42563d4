Public Class Dialog2

    ''' <summary>Resets the licence: the program is unregistered and offers Register again.</summary>
    Public Sub UnRegister()
        Licence.Reset()
        isRegisteredUser = False
        ObjMDI.mnuregister.Visible = True
        ObjMDI.mnuunregister.Visible = False
    End Sub

    Private Sub cmdok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdok.Click
        UnRegister()
        Me.Close()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>MDIParent hid itself to show this dialog, so closing it shows the main window again.</summary>
    Private Sub Dialog2_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ObjMDI.Show()
    End Sub
End Class
