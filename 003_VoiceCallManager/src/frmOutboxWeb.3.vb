Partial Public Class frmOutboxWeb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking the box shows the slot and reloads it from the database. Unchecking only hides the
    ''' panel, so typed values stay in the boxes until the next check overwrites them with stored
    ''' ones.
    ''' </summary>
    Private Sub chk4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4.CheckedChanged
        If chk4.Checked = True Then
            Panel4.Show()
            ' The slot number is hard-coded as the autono key, so slot 4 always reads row
            ' autono=4.
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=4", con)
            ' The reader is closed after the slot is filled, so the next checkbox handler can open
            ' its own reader on con.
            dr = com.ExecuteReader
            ' Only the first matching row is used. If no row exists, only the device id is filled
            ' in, and the other boxes keep whatever text they already had.
            If dr.Read Then
                ' Each column is converted to text implicitly. A NULL column cannot be converted,
                ' so every listed column needs a value for this to succeed.
                Panel4.Controls("txtmobid4").Text = dr("mobiledeviceid")
                Panel4.Controls("txtuser4").Text = dr("username")
                Panel4.Controls("txtpass4").Text = dr("password")
                Panel4.Controls("txtfetch4").Text = dr("fetchsize")
                Panel4.Controls("txtmaxqsize4").Text = dr("queuesize")
                Panel4.Controls("txtwebdelay4").Text = dr("webdelay")
                Panel4.Controls("txtqdelay4").Text = dr("queuedelay")
                ' Setting Text on a combo box shows the stored channel even when that value is not
                ' one of its list items.
                Panel4.Controls("cmbchannel4").Text = dr("Channel")
                Panel4.Controls("cmbpriority4").Text = dr("Priority")
            Else
                r = New Random
                ' The upper bound of Next is exclusive, so the id is always eight digits, from
                ' 10000000 to 99999999. For example, Next(10000000, 100000000) can return 10000000
                ' but never 100000000.
                num = r.Next(10000000, 100000000)
                ' This id is only shown in the box, and this handler does not save it. Checking
                ' the box again before the slot has a stored row produces a different id.
                txtmobid4.Text = num
            End If
            ' Closing here is required on both paths, because a reader left open would block the
            ' next query on the same connection.
            dr.Close()
        Else
            Panel4.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as slot 4, keyed to autono=5 and the controls ending in 5.
    ''' </summary>
    Private Sub chk5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk5.CheckedChanged
        If chk5.Checked = True Then
            Panel5.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=5", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel5.Controls("txtmobid5").Text = dr("mobiledeviceid")
                Panel5.Controls("txtuser5").Text = dr("username")
                Panel5.Controls("txtpass5").Text = dr("password")
                Panel5.Controls("txtfetch5").Text = dr("fetchsize")
                Panel5.Controls("txtmaxqsize5").Text = dr("queuesize")
                Panel5.Controls("txtwebdelay5").Text = dr("webdelay")
                Panel5.Controls("txtqdelay5").Text = dr("queuedelay")
                Panel5.Controls("cmbchannel5").Text = dr("Channel")
                Panel5.Controls("cmbpriority5").Text = dr("Priority")

            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid5.Text = num
            End If
            dr.Close()
        Else
            Panel5.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as slot 4, keyed to autono=6 and the controls ending in 6.
    ''' </summary>
    Private Sub chk6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk6.CheckedChanged
        If chk6.Checked = True Then
            Panel6.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=6", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel6.Controls("txtmobid6").Text = dr("mobiledeviceid")
                Panel6.Controls("txtuser6").Text = dr("username")
                Panel6.Controls("txtpass6").Text = dr("password")
                Panel6.Controls("txtfetch6").Text = dr("fetchsize")
                Panel6.Controls("txtmaxqsize6").Text = dr("queuesize")
                Panel6.Controls("txtwebdelay6").Text = dr("webdelay")
                Panel6.Controls("txtqdelay6").Text = dr("queuedelay")
                Panel6.Controls("cmbchannel6").Text = dr("Channel")
                Panel6.Controls("cmbpriority6").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid6.Text = num
            End If
            dr.Close()
        Else
            Panel6.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as slot 4, keyed to autono=7 and the controls ending in 7.
    ''' </summary>
    Private Sub chk7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk7.CheckedChanged
        If chk7.Checked = True Then
            Panel7.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=7", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel7.Controls("txtmobid7").Text = dr("mobiledeviceid")
                Panel7.Controls("txtuser7").Text = dr("username")
                Panel7.Controls("txtpass7").Text = dr("password")
                Panel7.Controls("txtfetch7").Text = dr("fetchsize")
                Panel7.Controls("txtmaxqsize7").Text = dr("queuesize")
                Panel7.Controls("txtwebdelay7").Text = dr("webdelay")
                Panel7.Controls("txtqdelay7").Text = dr("queuedelay")
                Panel7.Controls("cmbchannel7").Text = dr("Channel")
                Panel7.Controls("cmbpriority7").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid7.Text = num
            End If
            dr.Close()
        Else
            Panel7.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as slot 4, keyed to autono=8 and the controls ending in 8.
    ''' </summary>
    Private Sub chk8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk8.CheckedChanged
        If chk8.Checked = True Then
            Panel8.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=8", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel8.Controls("txtmobid8").Text = dr("mobiledeviceid")
                Panel8.Controls("txtuser8").Text = dr("username")
                Panel8.Controls("txtpass8").Text = dr("password")
                Panel8.Controls("txtfetch8").Text = dr("fetchsize")
                Panel8.Controls("txtmaxqsize8").Text = dr("queuesize")
                Panel8.Controls("txtwebdelay8").Text = dr("webdelay")
                Panel8.Controls("txtqdelay8").Text = dr("queuedelay")
                Panel8.Controls("cmbchannel8").Text = dr("Channel")
                Panel8.Controls("cmbpriority8").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid8.Text = num
            End If
            dr.Close()
        Else
            Panel8.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as slot 4, keyed to autono=9 and the controls ending in 9.
    ''' </summary>
    Private Sub chk9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk9.CheckedChanged
        If chk9.Checked = True Then
            Panel9.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=9", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel9.Controls("txtmobid9").Text = dr("mobiledeviceid")
                Panel9.Controls("txtuser9").Text = dr("username")
                Panel9.Controls("txtpass9").Text = dr("password")
                Panel9.Controls("txtfetch9").Text = dr("fetchsize")
                Panel9.Controls("txtmaxqsize9").Text = dr("queuesize")
                Panel9.Controls("txtwebdelay9").Text = dr("webdelay")
                Panel9.Controls("txtqdelay9").Text = dr("queuedelay")
                Panel9.Controls("cmbchannel9").Text = dr("Channel")
                Panel9.Controls("cmbpriority9").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid9.Text = num
            End If
            dr.Close()
        Else
            Panel9.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as slot 4, keyed to autono=10 and the controls ending in 10.
    ''' </summary>
    Private Sub chk10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk10.CheckedChanged
        If chk10.Checked = True Then
            Panel10.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=10", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel10.Controls("txtmobid10").Text = dr("mobiledeviceid")
                Panel10.Controls("txtuser10").Text = dr("username")
                Panel10.Controls("txtpass10").Text = dr("password")
                Panel10.Controls("txtfetch10").Text = dr("fetchsize")
                Panel10.Controls("txtmaxqsize10").Text = dr("queuesize")
                Panel10.Controls("txtwebdelay10").Text = dr("webdelay")
                Panel10.Controls("txtqdelay10").Text = dr("queuedelay")
                Panel10.Controls("cmbchannel10").Text = dr("Channel")
                Panel10.Controls("cmbpriority10").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid10.Text = num
            End If
            dr.Close()
        Else
            Panel10.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The login test uses whatever is currently typed in the boxes, not the stored row. The text
    ''' returned by LoginStatus replaces the slot's status box.
    ''' </summary>
    Private Sub cmdlogin2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin2.Click
        txtstatus2.Text = LoginStatus(txtuser2.Text, txtpass2.Text, txtmobid2.Text)
    End Sub

    ''' <summary>
    ''' The argument order is user, password, then device id, and every slot handler follows that
    ''' same order.
    ''' </summary>
    Private Sub cmdlogin3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin3.Click
        txtstatus3.Text = LoginStatus(txtuser3.Text, txtpass3.Text, txtmobid3.Text)
    End Sub

    Private Sub cmdlogin4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin4.Click
        txtstatus4.Text = LoginStatus(txtuser4.Text, txtpass4.Text, txtmobid4.Text)
    End Sub

    Private Sub cmdlogin5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin5.Click
        txtstatus5.Text = LoginStatus(txtuser5.Text, txtpass5.Text, txtmobid5.Text)
    End Sub

    Private Sub cmdlogin6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin6.Click
        txtstatus6.Text = LoginStatus(txtuser6.Text, txtpass6.Text, txtmobid6.Text)
    End Sub

    Private Sub cmdlogin7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin7.Click
        txtstatus7.Text = LoginStatus(txtuser7.Text, txtpass7.Text, txtmobid7.Text)
    End Sub

    Private Sub cmdlogin8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin8.Click
        txtstatus8.Text = LoginStatus(txtuser8.Text, txtpass8.Text, txtmobid8.Text)
    End Sub

    Private Sub cmdlogin9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin9.Click
        txtstatus9.Text = LoginStatus(txtuser9.Text, txtpass9.Text, txtmobid9.Text)
    End Sub

    Private Sub cmdlogin10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin10.Click
        txtstatus10.Text = LoginStatus(txtuser10.Text, txtpass10.Text, txtmobid10.Text)
    End Sub

    ''' <summary>
    ''' WebReadFlag is set to True when reading is stopped. Swapping the two buttons' Enabled states
    ''' means only start can be pressed afterwards, and stop cannot be pressed twice in a row.
    ''' </summary>
    Private Sub cmdstopread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopread.Click
        WebReadFlag = True
        cmdstartread.Enabled = True
        cmdstopread.Enabled = False
    End Sub
End Class
