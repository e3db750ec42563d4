Public Class frmContact

    Public Sub FileRead()
    End Sub

    Public Sub FileWrite()
    End Sub

End Class
