Public Class Dialog1

    ''' <summary>
    ''' Gives the key to the licence component, whose Registration event answers. isRegisteredUser
    ''' and the Register/UnRegister menus follow that answer. frmActivate uses the same code.
    ''' </summary>
    Public Shared Function RegisterKey(ByVal key As String) As Boolean
        Dim answer As Boolean
        Dim events As activelock1884.__ActiveLock_Event = Licence
        Dim handler As activelock1884.__ActiveLock_RegistrationEventHandler = Sub(ByRef WasSuccessful As Boolean) answer = WasSuccessful
        AddHandler events.Registration, handler
        Licence.Register(key)
        RemoveHandler events.Registration, handler
        isRegisteredUser = answer And Licence.RegisteredUser
        ObjMDI.mnuregister.Visible = Not isRegisteredUser
        ObjMDI.mnuunregister.Visible = isRegisteredUser
        Return isRegisteredUser
    End Function

    ''' <summary>Fills the key entry of a form: the software code to quote, and its Register button.</summary>
    Public Shared Sub KeyEntry(ByVal code As TextBox, ByVal key As TextBox, ByVal register As Button)
        code.Text = Licence.SoftwareCode
        AddHandler register.Click, Sub()
                                       If RegisterKey(key.Text) Then
                                           MsgBox("Registered successfully.", MsgBoxStyle.Information, "Register")
                                       Else
                                           MsgBox("Invalid liberation key. The program stays unregistered.", MsgBoxStyle.Exclamation, "Register")
                                       End If
                                   End Sub
    End Sub

    Private Sub Dialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        KeyEntry(txtcode, txtkey, cmdregister)
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>MDIParent hid itself to show this dialog, so closing it shows the main window again.</summary>
    Private Sub Dialog1_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ObjMDI.Show()
    End Sub
End Class
