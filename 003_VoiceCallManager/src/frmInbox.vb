Public Class frmInbox

End Class
