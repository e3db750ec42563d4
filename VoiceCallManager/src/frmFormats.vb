''' <summary>
''' On OK, runs the contact import or export depending on the shared Mode value, then closes; the
''' form is maximized whenever it is activated.
''' </summary>
Public Class frmFormats

    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        If Mode = "Import" Then
            ObjContact.FileRead()
        Else
            ObjContact.FileWrite()
        End If
        Me.Close()
    End Sub

    Private Sub frmFormats_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
