Imports System.Data.OleDb

Partial Public Class frmOutboxWeb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OleDb ignores parameter names and binds values strictly by position to the "?" placeholders.
    ''' The nine AddWithValue calls must stay in the same order as the update SET list and the
    ''' insert VALUES list: device id, user, password, fetch size, queue size, web delay, queue
    ''' delay, channel, priority. Reordering a line here silently moves values into the wrong
    ''' columns. Every value is passed as a String, so any conversion to numbers happens in the
    ''' database.
    ''' </summary>
    Private Shared Sub AddOutboxParameters(ByVal cmd As OleDbCommand, ByVal mobileId As String, ByVal userName As String, ByVal password As String, ByVal fetchSize As String, ByVal queueSize As String, ByVal webDelay As String, ByVal queueDelay As String, ByVal channel As String, ByVal priority As String)
        cmd.Parameters.AddWithValue("@mobiledeviceid", mobileId)
        cmd.Parameters.AddWithValue("@username", userName)
        cmd.Parameters.AddWithValue("@password", password)
        cmd.Parameters.AddWithValue("@fetchsize", fetchSize)
        cmd.Parameters.AddWithValue("@queuesize", queueSize)
        cmd.Parameters.AddWithValue("@webdelay", webDelay)
        cmd.Parameters.AddWithValue("@queuedelay", queueDelay)
        cmd.Parameters.AddWithValue("@channel", channel)
        cmd.Parameters.AddWithValue("@priority", priority)
    End Sub

    ''' <summary>
    ''' Saves the audio folder and profile, then writes each checked outbox slot (1 to 10) into
    ''' weboutbox. The slots are processed in order, and each one runs its own select and its own
    ''' update or insert on the shared connection.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        If txtpath.Text <> "" Then
            ' The audio settings are replaced wholesale: every row is deleted, then one is
            ' inserted, so webaudio holds a single row afterward. When the path box is empty this
            ' whole block is skipped. The old path and profile are kept, and a changed profile is
            ' not saved.
            com = New OleDbCommand("delete from webaudio", con)
            com.ExecuteNonQuery()
            ' The two placeholders map by position to the table's first two columns: path, then
            ' profile.
            com1 = New OleDbCommand("insert into webaudio values (?,? ) ", con)
            com1.Parameters.AddWithValue("@path", txtpath.Text)
            com1.Parameters.AddWithValue("@profile", cmbprofile.Text)
            com1.ExecuteNonQuery()
        End If

        ' Slots whose checkbox is cleared are skipped entirely. Their stored row, if any, keeps
        ' its old values and is not deleted.
        If chk1.Checked = True Then
            ' Each slot keeps a fixed autono, 1 through 10, matching the numeric suffix on its
            ' controls. The select only decides between update and insert, so each slot ends up
            ' with at most one row from this screen. The same literal appears in the select,
            ' update and insert and must be changed in all three together.
            com1 = New OleDbCommand("Select * from weboutbox where autono=1", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                ' The password column is bracketed because PASSWORD is a reserved word in Access
                ' SQL. Without the brackets the update fails to parse.
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 1 ", con)
            Else
                ' The insert gives no column list, so it relies on the weboutbox column order:
                ' autono first, then the nine columns in the same order as the update's SET list.
                ' The slot number is a literal here, so for example slot 3 with no existing row
                ' inserts (3, device id, user, ...).
                com = New OleDbCommand("insert into weboutbox values (1,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            ' The txtmaxqsize box feeds the queuesize column. Channel and priority come from the
            ' combo's Text, so typed text is saved as well as list items.
            AddOutboxParameters(com, txtmobid1.Text, txtuser1.Text, txtpass1.Text, txtfetch1.Text, txtmaxqsize1.Text, txtwebdelay1.Text, txtqdelay1.Text, cmbchannel1.Text, cmbpriority1.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk2.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=2", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 2 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (2,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid2.Text, txtuser2.Text, txtpass2.Text, txtfetch2.Text, txtmaxqsize2.Text, txtwebdelay2.Text, txtqdelay2.Text, cmbchannel2.Text, cmbpriority2.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk3.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=3", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 3 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (3,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid3.Text, txtuser3.Text, txtpass3.Text, txtfetch3.Text, txtmaxqsize3.Text, txtwebdelay3.Text, txtqdelay3.Text, cmbchannel3.Text, cmbpriority3.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk4.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=4", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 4 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (4,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid4.Text, txtuser4.Text, txtpass4.Text, txtfetch4.Text, txtmaxqsize4.Text, txtwebdelay4.Text, txtqdelay4.Text, cmbchannel4.Text, cmbpriority4.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk5.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=5", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 5 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (5,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid5.Text, txtuser5.Text, txtpass5.Text, txtfetch5.Text, txtmaxqsize5.Text, txtwebdelay5.Text, txtqdelay5.Text, cmbchannel5.Text, cmbpriority5.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk6.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=6", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 6 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (6,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid6.Text, txtuser6.Text, txtpass6.Text, txtfetch6.Text, txtmaxqsize6.Text, txtwebdelay6.Text, txtqdelay6.Text, cmbchannel6.Text, cmbpriority6.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk7.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=7", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 7 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (7,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid7.Text, txtuser7.Text, txtpass7.Text, txtfetch7.Text, txtmaxqsize7.Text, txtwebdelay7.Text, txtqdelay7.Text, cmbchannel7.Text, cmbpriority7.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk8.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=8", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 8 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (8,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid8.Text, txtuser8.Text, txtpass8.Text, txtfetch8.Text, txtmaxqsize8.Text, txtwebdelay8.Text, txtqdelay8.Text, cmbchannel8.Text, cmbpriority8.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk9.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=9", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 9 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (9,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid9.Text, txtuser9.Text, txtpass9.Text, txtfetch9.Text, txtmaxqsize9.Text, txtwebdelay9.Text, txtqdelay9.Text, cmbchannel9.Text, cmbpriority9.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
        If chk10.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=10", con)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 10 ", con)
            Else
                com = New OleDbCommand("insert into weboutbox values (10,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            AddOutboxParameters(com, txtmobid10.Text, txtuser10.Text, txtpass10.Text, txtfetch10.Text, txtmaxqsize10.Text, txtwebdelay10.Text, txtqdelay10.Text, cmbchannel10.Text, cmbpriority10.Text)
            com.ExecuteNonQuery()
            dr1.Close()
        End If
    End Sub
End Class
