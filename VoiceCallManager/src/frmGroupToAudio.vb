''' <summary>
''' AutoReply - Group Audio File: the audio answered to a caller of each group (or 'Anonymous'), in groupaudiofile. It is
''' the Group Selection screen (frmGroupToAudio1) over that table, one row a group, with no DTMF entry to choose.
''' </summary>
Public Class frmGroupToAudio
    Inherits frmGroupToAudio1

    Public Sub New()
        tbl = "groupaudiofile"
        Text = "AutoReply - Group Audio File"
        Label2.Visible = False
        cmbdtmf.Visible = False
    End Sub

    Protected Overrides Sub ClearFields()
        MyBase.ClearFields()
        cmbdtmf.Text = "0"
    End Sub
End Class
