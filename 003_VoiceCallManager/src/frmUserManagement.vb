Public Class frmUserManagement

End Class
