Public Class frmFailure

End Class
