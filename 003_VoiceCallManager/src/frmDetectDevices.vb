Public Class frmDetectDevices

End Class
