''' <summary>
''' Shows the licence's software name, used days and registration state, sets up the same key entry
''' as the Register dialog, and reads the state again whenever Register is clicked.
''' </summary>
Public Class frmActivate

    ''' <summary>The licence state, with the same key entry as the Register dialog.</summary>
    Private Sub frmActivate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblname.Text = "Software Name: " & Licence.SoftwareName
        lbldays.Text = "Used Days: " & Licence.UsedDays
        ShowState()
        Dialog1.KeyEntry(txtcode, txtkey, cmdregister)
        ' ShowState takes no arguments, and Visual Basic's relaxed delegate conversion lets it
        ' handle Click, so the state label is refreshed after each Register press.
        AddHandler cmdregister.Click, AddressOf ShowState
    End Sub

    Private Sub ShowState()
        lblstate.Text = If(isRegisteredUser, "Registered", "Not Registered")
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
End Class
