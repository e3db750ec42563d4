Public Class frmAboutUs1

End Class
