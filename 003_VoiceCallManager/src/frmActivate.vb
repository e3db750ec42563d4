Public Class frmActivate

End Class
