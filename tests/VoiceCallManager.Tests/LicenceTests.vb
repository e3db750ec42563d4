Imports VoiceCallManager
Imports Xunit

<Collection("database")>
Public Class LicenceTests
    <Fact>
    Public Sub AKeyIsRefusedAndUnRegisterLeavesTheProgramUnregistered()
        TestDb.Open()
        ' The licence object is created late-bound from its ProgID.
        Licence = CreateObject("activelock1884.ActiveLock")
        Licence.SoftwareName = "VoiceCallManager"
        ObjMDI = New MDIParent
        ObjMDI.Show()
        ' A made-up key is refused, leaving Register visible and Unregister hidden.
        Assert.False(Dialog1.RegisterKey("ABCD-EFGH-IJKL-MNOP"))
        Assert.False(isRegisteredUser)
        Assert.True(ObjMDI.mnuregister.Visible)
        Assert.False(ObjMDI.mnuunregister.Visible)
        ObjMDI.Hide()
        Dim d As New Dialog2
        d.Show()
        ' Unregistering an unregistered program leaves it unregistered and the main window shown
        ' again.
        d.UnRegister()
        d.Close()
        Assert.False(isRegisteredUser)
        Assert.True(ObjMDI.Visible)
        ObjMDI.Hide()
    End Sub
End Class
