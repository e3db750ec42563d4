''' <summary>
''' Lets the user pick a watched folder, an audio folder and a voice profile, stores them as the
''' single row of the forwardoutbox table, and starts or stops a background thread that runs
''' ForwardOutboxClass.CheckForwardDir with those values. The shared fOutFlag holds the running
''' state: start sets it False and stop sets it True. Activated reads it to restore the buttons when
''' the user comes back to the form. Database access goes through the shared con connection and com
''' command objects.
''' </summary>
Public Class frmForwardFromDir
    Dim i As Integer
    Private f(50) As String

    Public Sub New()
        InitializeComponent()
        ' cmdstart_Click has no Handles clause, so this line is the only thing that connects it to
        ' the button.
        AddHandler cmdstart.Click, AddressOf cmdstart_Click
    End Sub

    Private Sub FillProfile()
        cmbprofile.Items.Clear()
        ' Profile names come back ordered by vprofilename, so the list is alphabetical.
        com = New OleDb.OleDbCommand("select * from VoiceProfile order by vprofilename", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbprofile.Items.Add(dr("vprofilename"))
        End While
        dr.Close()
    End Sub
    Private Sub frmForwardFromDir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized

        ' False means a forwarder thread was started and has not been stopped, so only Stop is
        ' enabled.
        If fOutFlag = False Then
            cmdstart.Enabled = False
            cmdstop.Enabled = True
        Else
            cmdstart.Enabled = True
            cmdstop.Enabled = False
        End If

    End Sub

    Private Sub frmForwardFromDir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillProfile()
        cmdstart.Enabled = True
        cmdstop.Enabled = False

        ' Only the first row is read, because cmdsave_Click keeps the table at one row.
        com = New OleDb.OleDbCommand("select * from forwardoutbox", con)
        dr = com.ExecuteReader
        If dr.Read Then
            txtpath.Text = dr("folderpath")
            txtaudio.Text = dr("audiopath")
            cmbprofile.Text = dr("voiceprofile")
        End If
        dr.Close()

    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdsave.Click

        If txtpath.Text = "" Then
            MsgBox("Please Select Folder Path", MsgBoxStyle.OkOnly, "Can't Empty")
            txtpath.Focus()
            Exit Sub
        End If
        If txtaudio.Text = "" Then
            MsgBox("Please Select Audio Folder Path", MsgBoxStyle.OkOnly, "Can't Empty")
            txtaudio.Focus()
            Exit Sub
        End If
        If cmbprofile.Text = "" Then
            MsgBox("Please Select Profile", MsgBoxStyle.OkOnly, "Can't Empty")
            cmbprofile.Focus()
            Exit Sub
        End If

        ' Every row is deleted before the insert, so the table ends up holding only this set of
        ' settings.
        com = New OleDb.OleDbCommand("delete  from forwardoutbox", con)
        com.ExecuteNonQuery()
        ' The values are positional, so they must follow the column order of forwardoutbox.
        com1 = New OleDb.OleDbCommand("insert into forwardoutbox values(?,'" & Rep(txtaudio.Text) & "',?) ", con)
        com1.Parameters.AddWithValue("?", txtpath.Text)
        com1.Parameters.AddWithValue("?", cmbprofile.Text)
        com1.ExecuteNonQuery()

        MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Save")
    End Sub

    Private Sub cmdselect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdselect.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = "C:\brasatix\sms\"
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            ' A trailing backslash is added, so choosing C:\in gives C:\in\.
            txtpath.Text = FolderBrowserDialog1.SelectedPath & "\"
        End If
    End Sub

    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        ' Setting the flag is the only stop signal sent here. Clearing objFOutbox does not end the
        ' thread, because its delegate still holds the object.
        fOutFlag = True
        cmdstart.Enabled = True
        cmdstop.Enabled = False

        objFOutbox = Nothing
    End Sub

    Private Sub cmdselect1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdselect1.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = 0
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            txtaudio.Text = FolderBrowserDialog1.SelectedPath & "\"
        End If
    End Sub
    ''' <summary>Starts the forwarder over the saved settings: the mirror of cmdstop_Click.</summary>
    Private Sub cmdstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The thread takes the values currently in the boxes, whether or not they were saved.
        ' Clearing the flag first removes a True left by an earlier Stop before the thread runs.
        ' As a background thread, it does not keep the process alive after the foreground threads
        ' end.
        fOutFlag = False
        objFOutbox = New ForwardOutboxClass(txtpath.Text, txtaudio.Text, cmbprofile.Text)
        thrFOutbox = New System.Threading.Thread(AddressOf objFOutbox.CheckForwardDir) With {.IsBackground = True}
        thrFOutbox.Start()
        cmdstart.Enabled = False
        cmdstop.Enabled = True
    End Sub
End Class
