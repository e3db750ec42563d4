Public Class frmGroupToAudio

End Class
