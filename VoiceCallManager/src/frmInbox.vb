''' <summary>
''' The Inbox folder: the Success screen (frmSent) over the inbox table that incoming calls and the forwarder write;
''' list, search, paging, delete, reply and export are frmSent's. Inbox rows have no person, priority or
''' processing channel, so there is nothing to resend.
''' </summary>
Public Class frmInbox
    Inherits frmSent

    Public Sub New()
        tbl = "Inbox"
        datecol = "CreateddtTm"
        expcols = "MobileNo,AudioPath,Channel,CreateddtTm,CallDuration,CallComplete,Reason,Detail,Type,DTMFEntry"
        exphead = "Mobile No,Audio Path,Channel,Create Date Time,Call Duration,Call Complete,Reason,Detail,Type,DTMFEntry"
        Text = "Inbox"
        Label8.Visible = False
        cmbpriority.Visible = False
        resendtool.Visible = False
        replytool.Visible = True
    End Sub

    Protected Overrides Sub CreateColumns()
        CreateColumn("", 30)
        CreateColumn("Auto No", 0)
        CreateColumn("Mobile No", 100)
        CreateColumn("AudioPath", 100)
        CreateColumn("Channel", 80)
        CreateColumn("CreateDateTime", 100)
        CreateColumn("CallDuration", 70)
        CreateColumn("CallComplete", 70)
        CreateColumn("Reason", 70)
        CreateColumn("Detail", 70)
        CreateColumn("Type", 70)
        CreateColumn("DTMFEntry", 70)
    End Sub
End Class
