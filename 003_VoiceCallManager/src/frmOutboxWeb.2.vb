Imports System
Imports System.io
Imports System.IO.Ports
Imports System.Management
Imports System.Timers
Imports System.Data.oledb
Imports excel = Microsoft.Office.Interop.Excel
Imports SpeechLib
Imports Microsoft.DirectX.DirectSound
Imports Microsoft.DirectX
Imports System.Text
Imports System.Net
Imports System.Net.Mail
Partial Public Class frmOutboxWeb
    Inherits System.Windows.Forms.Form

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmOutboxWeb_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
        If WebReadFlag = False Then
            cmdstartread.Enabled = False
            cmdstopread.Enabled = True
        Else
            cmdstartread.Enabled = True
            cmdstopread.Enabled = False
        End If
    End Sub


    Private Sub FillProfile()
        cmbprofile.Items.Clear()
        com = New OleDbCommand("select * from VoiceProfile order by vprofilename", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbprofile.Items.Add(dr("vprofilename"))
        Loop
        dr.Close()
    End Sub
    Private Sub frmOutboxWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillChannel()
        Call FillProfile()
        path = "c:\brasatix\sms\"
        cmdstartread.Enabled = True
        cmdstopread.Enabled = False
        chk1.Checked = False
        chk2.Checked = False
        chk3.Checked = False
        chk4.Checked = False
        chk5.Checked = False
        chk6.Checked = False
        chk7.Checked = False
        chk8.Checked = False
        chk9.Checked = False
        chk10.Checked = False
        Panel1.Hide()
        Panel2.Hide()
        Panel3.Hide()
        Panel4.Hide()
        Panel5.Hide()
        Panel6.Hide()
        Panel7.Hide()
        Panel8.Hide()
        Panel9.Hide()
        Panel10.Hide()

        com = New OleDbCommand("select * from webaudio", con)
        dr = com.ExecuteReader()
        If dr.Read Then
            txtpath.Text = dr("audiopath")
            cmbprofile.Text = dr("voiceprofile")
        End If
        dr.Close()

        com1 = New OleDbCommand("select * from weboutbox where autono=1", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk1.Checked = True
            Me.Panel1.Show()
            txtmobid1.Text = dr1("mobiledeviceid")
            txtuser1.Text = dr1("username")
            txtpass1.Text = dr1("password")
            txtfetch1.Text = dr1("fetchsize")
            txtmaxqsize1.Text = dr1("queuesize")
            txtwebdelay1.Text = dr1("webdelay")
            txtqdelay1.Text = dr1("queuedelay")
            cmbchannel1.Text = dr1("channel")
            cmbpriority1.Text = dr1("priority")
        End If
        dr1.Close()

        com = New OleDbCommand("select * from weboutbox where autono=2", con)
        dr = com.ExecuteReader
        If dr.Read Then
            chk2.Checked = True
            Me.Panel2.Show()
            txtmobid2.Text = dr("mobiledeviceid")
            txtuser2.Text = dr("username")
            txtpass2.Text = dr("password")
            txtfetch2.Text = dr("fetchsize")
            txtmaxqsize2.Text = dr("queuesize")
            txtwebdelay2.Text = dr("webdelay")
            txtqdelay2.Text = dr("queuedelay")
            cmbchannel2.Text = dr("channel")
            cmbpriority2.Text = dr("priority")
        End If
        dr.Close()

        com1 = New OleDbCommand("select * from weboutbox where autono=3", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk3.Checked = True
            Me.Panel3.Show()
            txtmobid3.Text = dr1("mobiledeviceid")
            txtuser3.Text = dr1("username")
            txtpass3.Text = dr1("password")
            txtfetch3.Text = dr1("fetchsize")
            txtmaxqsize3.Text = dr1("queuesize")
            txtwebdelay3.Text = dr1("webdelay")
            txtqdelay3.Text = dr1("queuedelay")
            cmbchannel3.Text = dr1("channel")
            cmbpriority3.Text = dr1("priority")
        End If
        dr1.Close()

        com = New OleDbCommand("select * from weboutbox where autono=4", con)
        dr = com.ExecuteReader
        If dr.Read Then
            chk4.Checked = True
            Me.Panel4.Show()
            txtmobid4.Text = dr("mobiledeviceid")
            txtuser4.Text = dr("username")
            txtpass4.Text = dr("password")
            txtfetch4.Text = dr("fetchsize")
            txtmaxqsize4.Text = dr("queuesize")
            txtwebdelay4.Text = dr("webdelay")
            txtqdelay4.Text = dr("queuedelay")
            cmbchannel4.Text = dr("channel")
            cmbpriority4.Text = dr("priority")
        End If
        dr.Close()


        com1 = New OleDbCommand("select * from weboutbox where autono=5", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk5.Checked = True
            Me.Panel5.Show()
            txtmobid5.Text = dr1("mobiledeviceid")
            txtuser5.Text = dr1("username")
            txtpass5.Text = dr1("password")
            txtfetch5.Text = dr1("fetchsize")
            txtmaxqsize5.Text = dr1("queuesize")
            txtwebdelay5.Text = dr1("webdelay")
            txtqdelay5.Text = dr1("queuedelay")
            cmbchannel5.Text = dr1("channel")
            cmbpriority5.Text = dr1("priority")
        End If
        dr1.Close()

        com = New OleDbCommand("select * from weboutbox where autono=6", con)
        dr = com.ExecuteReader
        If dr.Read Then
            chk6.Checked = True
            Me.Panel6.Show()
            txtmobid6.Text = dr("mobiledeviceid")
            txtuser6.Text = dr("username")
            txtpass6.Text = dr("password")
            txtfetch6.Text = dr("fetchsize")
            txtmaxqsize6.Text = dr("queuesize")
            txtwebdelay6.Text = dr("webdelay")
            txtqdelay6.Text = dr("queuedelay")
            cmbchannel6.Text = dr("channel")
            cmbpriority6.Text = dr("priority")
        End If
        dr.Close()

        com1 = New OleDbCommand("select * from weboutbox where autono=7", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk7.Checked = True
            Me.Panel7.Show()
            txtmobid7.Text = dr1("mobiledeviceid")
            txtuser7.Text = dr1("username")
            txtpass7.Text = dr1("password")
            txtfetch7.Text = dr1("fetchsize")
            txtmaxqsize7.Text = dr1("queuesize")
            txtwebdelay7.Text = dr1("webdelay")
            txtqdelay7.Text = dr1("queuedelay")
            cmbchannel7.Text = dr1("channel")
            cmbpriority7.Text = dr1("priority")
        End If
        dr1.Close()

        com = New OleDbCommand("select * from weboutbox where autono=8", con)
        dr = com.ExecuteReader
        If dr.Read Then
            chk8.Checked = True
            Me.Panel8.Show()
            txtmobid8.Text = dr("mobiledeviceid")
            txtuser8.Text = dr("username")
            txtpass8.Text = dr("password")
            txtfetch8.Text = dr("fetchsize")
            txtmaxqsize8.Text = dr("queuesize")
            txtwebdelay8.Text = dr("webdelay")
            txtqdelay8.Text = dr("queuedelay")
            cmbchannel8.Text = dr("channel")
            cmbpriority8.Text = dr("priority")
        End If
        dr.Close()

        com1 = New OleDbCommand("select * from weboutbox where autono=9", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk9.Checked = True
            Me.Panel9.Show()
            txtmobid9.Text = dr1("mobiledeviceid")
            txtuser9.Text = dr1("username")
            txtpass9.Text = dr1("password")
            txtfetch9.Text = dr1("fetchsize")
            txtmaxqsize9.Text = dr1("queuesize")
            txtwebdelay9.Text = dr1("webdelay")
            txtqdelay9.Text = dr1("queuedelay")
            cmbchannel9.Text = dr1("channel")
            cmbpriority9.Text = dr1("priority")
        End If
        dr1.Close()

        com = New OleDbCommand("select * from weboutbox where autono=10", con)
        dr = com.ExecuteReader
        If dr.Read Then
            chk10.Checked = True
            Me.Panel10.Show()
            txtmobid10.Text = dr("mobiledeviceid")
            txtuser10.Text = dr("username")
            txtpass10.Text = dr("password")
            txtfetch10.Text = dr("fetchsize")
            txtmaxqsize10.Text = dr("queuesize")
            txtwebdelay10.Text = dr("webdelay")
            txtqdelay10.Text = dr("queuedelay")
            cmbchannel10.Text = dr("channel")
            cmbpriority10.Text = dr("priority")
        End If
        dr.Close()

    End Sub
    Private Sub FillChannel()
        cmbchannel1.Items.Clear()
        cmbchannel2.Items.Clear()
        cmbchannel3.Items.Clear()
        cmbchannel4.Items.Clear()
        cmbchannel5.Items.Clear()
        cmbchannel6.Items.Clear()
        cmbchannel7.Items.Clear()
        cmbchannel8.Items.Clear()
        cmbchannel9.Items.Clear()
        cmbchannel10.Items.Clear()
        cmbchannel1.Items.Add("Any")
        cmbchannel2.Items.Add("Any")
        cmbchannel3.Items.Add("Any")
        cmbchannel4.Items.Add("Any")
        cmbchannel5.Items.Add("Any")
        cmbchannel6.Items.Add("Any")
        cmbchannel7.Items.Add("Any")
        cmbchannel8.Items.Add("Any")
        cmbchannel9.Items.Add("Any")
        cmbchannel10.Items.Add("Any")
        strvalues = ChannelStr.Split(",")
        For i = 0 To UBound(strvalues)
            cmbchannel1.Items.Add(strvalues(i))
            cmbchannel2.Items.Add(strvalues(i))
            cmbchannel3.Items.Add(strvalues(i))
            cmbchannel4.Items.Add(strvalues(i))
            cmbchannel5.Items.Add(strvalues(i))
            cmbchannel6.Items.Add(strvalues(i))
            cmbchannel7.Items.Add(strvalues(i))
            cmbchannel8.Items.Add(strvalues(i))
            cmbchannel9.Items.Add(strvalues(i))
            cmbchannel10.Items.Add(strvalues(i))
        Next
    End Sub
    Private Sub cmdselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselect.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = "C:\mp3\"
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtpath.Text = FolderBrowserDialog1.SelectedPath + "\"
        End If
    End Sub

    Private Sub chk1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1.CheckedChanged
        If chk1.Checked = True Then

            Me.Panel1.Show()

            com = New OleDbCommand("select * from weboutbox where autono=1", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Me.Panel1.Controls.Item("txtmobid1").Text = dr("mobiledeviceid")
                Me.Panel1.Controls.Item("txtuser1").Text = dr("username")
                Me.Panel1.Controls.Item("txtpass1").Text = dr("password")
                Me.Panel1.Controls.Item("txtfetch1").Text = dr("fetchsize")
                Me.Panel1.Controls.Item("txtmaxqsize1").Text = dr("queuesize")
                Me.Panel1.Controls.Item("txtwebdelay1").Text = dr("webdelay")
                Me.Panel1.Controls.Item("txtqdelay1").Text = dr("queuedelay")
                Me.Panel1.Controls.Item("cmbchannel1").Text = dr("Channel")
                Me.Panel1.Controls.Item("cmbpriority1").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid1.Text = num
            End If
            dr.Close()
        Else
            Panel1.Hide()
        End If
    End Sub

    Private Sub cmdlogin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin1.Click
        txtstatus1.Text = LoginStatus(txtuser1.Text, txtpass1.Text, txtmobid1.Text)
    End Sub
    Public Function LoginStatus(ByVal username, ByVal password, ByVal mobileid) As String
        newurl = "http://sms.example:8080/BlackBerryWebSMS/Mobilelogin.jsp"
        logindata = "username=" + WebUtility.UrlEncode(CStr(username)) + "&password=" + WebUtility.UrlEncode(CStr(password)) + "&pinid=" + WebUtility.UrlEncode(CStr(mobileid))
        Dim byteData As [Byte]()
        Dim encoding As New ASCIIEncoding
        byteData = encoding.GetBytes(logindata)
        returnstr = "UnSuccessful"
        Try
            webreq = System.Net.WebRequest.Create(newurl)
            webreq.Method = "POST"
            webreq.ContentType = "application/x-www-form-urlencoded"
            webreq.ContentLength = byteData.Length
            Dim outputStream As System.IO.Stream = webreq.GetRequestStream()
            outputStream.Write(byteData, 0, byteData.Length)
            outputStream.Close()
            response = DirectCast(webreq.GetResponse(), System.Net.HttpWebResponse)
            answer = response.GetResponseHeader("success")
            response.Close()
            If answer = "success" Then
                returnstr = "Successful"
            End If
            Return returnstr
        Catch ex As Exception
            MsgBox(ex.ToString + ex.StackTrace)
        End Try
    End Function

    Private Sub chk2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2.CheckedChanged
        If chk2.Checked = True Then

            Me.Panel2.Show()

            com = New OleDbCommand("select * from weboutbox where autono=2", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Me.Panel2.Controls.Item("txtmobid2").Text = dr("mobiledeviceid")
                Me.Panel2.Controls.Item("txtuser2").Text = dr("username")
                Me.Panel2.Controls.Item("txtpass2").Text = dr("password")
                Me.Panel2.Controls.Item("txtfetch2").Text = dr("fetchsize")
                Me.Panel2.Controls.Item("txtmaxqsize2").Text = dr("queuesize")
                Me.Panel2.Controls.Item("txtwebdelay2").Text = dr("webdelay")
                Me.Panel2.Controls.Item("txtqdelay2").Text = dr("queuedelay")
                Me.Panel2.Controls.Item("cmbchannel2").Text = dr("Channel")
                Me.Panel2.Controls.Item("cmbpriority2").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid2.Text = num
            End If
            dr.Close()
        Else
            Panel2.Hide()
        End If
    End Sub

    Private Sub chk3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3.CheckedChanged
        If chk3.Checked = True Then

            Me.Panel3.Show()

            com = New OleDbCommand("select * from weboutbox where autono=3", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Me.Panel3.Controls.Item("txtmobid3").Text = dr("mobiledeviceid")
                Me.Panel3.Controls.Item("txtuser3").Text = dr("username")
                Me.Panel3.Controls.Item("txtpass3").Text = dr("password")
                Me.Panel3.Controls.Item("txtfetch3").Text = dr("fetchsize")
                Me.Panel3.Controls.Item("txtmaxqsize3").Text = dr("queuesize")
                Me.Panel3.Controls.Item("txtwebdelay3").Text = dr("webdelay")
                Me.Panel3.Controls.Item("txtqdelay3").Text = dr("queuedelay")
                Me.Panel3.Controls.Item("cmbchannel3").Text = dr("Channel")
                Me.Panel3.Controls.Item("cmbpriority3").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid3.Text = num
            End If
            dr.Close()
        Else
            Panel3.Hide()
        End If
    End Sub

End Class
