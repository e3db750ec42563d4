''' <summary>
''' The Fail folder: the Success screen (frmSent) over the fail table, whose rows have no CallDuration, CallComplete or
''' DTMFEntry; list, search, paging, delete, resend and export are frmSent's.
''' </summary>
Public Class frmFailure
    Inherits frmSent

    Public Sub New()
        tbl = "Fail"
        expcols = "MobileNo,PersonName,AudioPath,Channel,ProcessByChannel,CreateddtTm,Priority,CallDttm,CallSetupDuration,Reason,Detail"
        exphead = "Mobile No,PersonName,Audio Path,Channel,ProcessByChannel,Create Date Time,Priority,Call Date Time,Call Setup Duration,Reason,Detail"
        Text = "Fail Voice Calls"
        Label4.Visible = False
        cmbcomplete.Visible = False
    End Sub

    Protected Overrides Sub CreateColumns()
        CreateColumn("", 30)
        CreateColumn("Auto No", 0)
        CreateColumn("Mobile No", 100)
        CreateColumn("Person Name", 70)
        CreateColumn("AudioPath", 100)
        CreateColumn("Channel", 80)
        CreateColumn("ProcessChannel", 80)
        CreateColumn("CreateDateTime", 100)
        CreateColumn("Priority", 70)
        CreateColumn("CallDateTime", 100)
        CreateColumn("Duration", 70)
        CreateColumn("Reason", 70)
        CreateColumn("Detail", 70)
        CreateColumn("MessageID", 0)
    End Sub
End Class
