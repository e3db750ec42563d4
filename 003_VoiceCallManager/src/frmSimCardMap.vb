Public Class frmSimCardMap

End Class
