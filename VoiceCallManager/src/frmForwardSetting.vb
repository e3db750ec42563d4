''' <summary>
''' Closes the form when its close button is clicked; the Load handler is empty and does no setup.
''' </summary>
Public Class frmForwardSetting

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmForwardSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
