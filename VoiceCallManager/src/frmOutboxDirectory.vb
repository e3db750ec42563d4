''' <summary>
''' Form that edits the single saved outbox-folder setting and starts or stops a background worker
''' built from it. Load fills the channel and profile lists, then copies the first diroutbox row
''' into the fields. Save checks all five fields, then replaces the table contents with one new row.
''' Start passes the current field values to a DirOutboxClass and runs its CheckOutboxDir on a
''' background thread. Stop and Activated both read or write the shared dOutFlag to keep the Start
''' and Stop buttons in step.
''' </summary>
Public Class frmOutboxDirectory

    Public Sub New()
        InitializeComponent()
        ' cmdstart_Click has no Handles clause, so this is its only wiring; adding one as well
        ' would run it twice per click and start two threads.
        AddHandler cmdstart.Click, AddressOf cmdstart_Click
    End Sub

    Private Sub FillProfile()
        cmbprofile.Items.Clear()
        ' Profile names come back sorted by vprofilename; the shared dr must be closed before con
        ' opens another reader.
        com = New OleDb.OleDbCommand("select * from VoiceProfile order by vprofilename", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbprofile.Items.Add(dr.Item("vprofilename"))
        End While
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click

        If txtpath.Text = "" Then
            MsgBox("Please Select Folder Path", , "Can't Empty")
            txtpath.Focus()
            Exit Sub
        ElseIf txtaudio.Text = "" Then
            MsgBox("Please Select Audio Folder Path", , "Can't Empty")
            txtaudio.Focus()
            Exit Sub
        ElseIf cmbchannel.Text = "" Then
            MsgBox("Please Select Channel", , "Can't Empty")
            cmbchannel.Focus()
            Exit Sub
        ElseIf cmbpriority.Text = "" Then
            MsgBox("Please Select Priority", , "Can't Empty")
            cmbpriority.Focus()
            Exit Sub
        ElseIf cmbprofile.Text = "" Then
            MsgBox("Please Select Profile", , "Can't Empty")
            cmbprofile.Focus()
            Exit Sub
        End If

        ' Deleting every row first keeps diroutbox at one row, which Load reads with a single
        ' dr.Read.
        com = New OleDb.OleDbCommand("delete  from diroutbox", con)
        com.ExecuteNonQuery()

        ' The positional ? parameters bind in order, so they must follow the table's column order:
        ' folder, audio, channel, priority, profile.
        com1 = New OleDb.OleDbCommand("insert into diroutbox values(?,?,?,?,?) ", con)
        com1.Parameters.AddWithValue("?", txtpath.Text)
        com1.Parameters.AddWithValue("?", txtaudio.Text)
        com1.Parameters.AddWithValue("?", cmbchannel.Text)
        com1.Parameters.AddWithValue("?", cmbpriority.Text)
        com1.Parameters.AddWithValue("?", cmbprofile.Text)
        com1.ExecuteNonQuery()
        MsgBox("Recoed Saved", , "Save")
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmOutboxDirectory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
        ' dOutFlag False means a worker was started and not stopped, so only Stop is enabled; this
        ' corrects the Start-enabled state that Load sets.
        If dOutFlag = False Then
            cmdstart.Enabled = False
            cmdstop.Enabled = True
        Else
            cmdstart.Enabled = True
            cmdstop.Enabled = False
        End If
    End Sub

    Private Sub frmOutboxDirectory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillChannel()
        Call FillProfile()
        cmdstart.Enabled = True
        cmdstop.Enabled = False
        com = New OleDb.OleDbCommand("select * from diroutbox", con)
        dr = com.ExecuteReader
        ' Only the first row is used; on an empty table the fields stay blank.
        If dr.Read = True Then
            txtpath.Text = CStr(dr.Item("folderpath"))
            txtaudio.Text = CStr(dr.Item("audiopath"))
            cmbchannel.Text = CStr(dr.Item("channel"))
            cmbpriority.Text = CStr(dr.Item("priority"))
            cmbprofile.Text = CStr(dr.Item("voiceprofile"))
        End If
        dr.Close()
    End Sub

    Dim i As Integer
    Dim f(50) As String
    Private Sub FillChannel()
        cmbchannel.Items.Clear()
        cmbchannel.Items.Add("Any")
        ' Split replaces the 51-slot array; for example "1,2,3" gives three items with UBound 2,
        ' so the list reads Any, 1, 2, 3.
        f = ChannelStr.Split(",")
        For i = 0 To UBound(f)
            cmbchannel.Items.Add(f(i))
        Next
    End Sub
    Private Sub cmdselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselect.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = "C:\brasatix\sms\"
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' A trailing backslash is added, and the path is saved with it.
            txtpath.Text = FolderBrowserDialog1.SelectedPath & "\"
        End If
    End Sub

    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        ' This form only sets the flag and drops its reference; the thread is not joined or
        ' aborted here.
        dOutFlag = True
        cmdstart.Enabled = True
        cmdstop.Enabled = False
        objDOutbox = Nothing
    End Sub

    Private Sub cmdselect1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselect1.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = txtaudio.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtaudio.Text = FolderBrowserDialog1.SelectedPath & "\"
        End If
    End Sub
    ''' <summary>Starts the folder worker over the saved settings: the mirror of cmdstop_Click.</summary>
    Private Sub cmdstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dOutFlag = False
        ' Val reads the leading number, so "3" gives 3 and non-numeric text gives 0.
        objDOutbox = New DirOutboxClass(txtpath.Text, txtaudio.Text, cmbchannel.Text, CInt(Val(cmbpriority.Text)), cmbprofile.Text)
        ' A background thread does not keep the process alive after the forms close.
        thrDOutbox = New System.Threading.Thread(AddressOf objDOutbox.CheckOutboxDir) With {.IsBackground = True}
        thrDOutbox.Start()
        cmdstart.Enabled = False
        cmdstop.Enabled = True
    End Sub
End Class
