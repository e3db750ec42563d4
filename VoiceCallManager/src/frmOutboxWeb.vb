' Lets the user set up and run ten numbered web outbox slots, each tied to a row of the weboutbox
' table with the same autono. On load the form fills the channel and voice profile lists, reads
' the saved audio settings and slot rows, and shows a panel for each stored slot. Ticking a slot's
' check box reloads its row or makes a new random mobile id, the login buttons POST that slot's
' credentials to the SMS server, and Save upserts every ticked slot. Start creates a WebRead
' object and a background thread for each ticked slot and clears WebReadFlag; Stop sets the flag
' again, and the Activated handler reads the flag to decide which of the two buttons is enabled.
Imports System.Net
Imports System.IO
Imports System
Imports System.IO.Ports
Imports System.Management
Imports System.Timers
Imports System.Data.oledb
Imports excel = Microsoft.Office.Interop.Excel
Imports SpeechLib
Imports Microsoft.DirectX.DirectSound
Imports Microsoft.DirectX
Imports System.Text
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOutboxWeb
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container holds only components the designer registered, so it is disposed only on
        ' an explicit Dispose call and only when it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbprofile As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' r and num are shared by all ten slot check box handlers, and each handler overwrites them
    ''' when it builds a new mobile device id.
    ''' </summary>
    Dim r As Random
    Dim num As Integer
    Dim pname As String 'profile name
    Dim mobid As String
    Dim qpath As String
    Dim uname As String
    Dim pword As String
    Dim fsize As Integer
    Dim qsize As Integer
    Dim wdelay As Integer
    Dim qdelay As Integer
    Dim no As Integer
    Dim k As Integer
    Dim j As Integer
    Dim i As Integer

    Dim bunchs(10) As String
    Dim mobs(10) As String
    Dim mobstr As String
    Dim messtr As String
    Dim mob As String
    Dim mob1 As String
    Dim path As String
    Dim webreq As WebRequest
    Dim response As HttpWebResponse
    Dim st As Stream
    Dim sr As StreamReader
    Dim newurl As String
    Dim mainanswer As String
    Dim answer As String
    Dim returnstr As String
    Dim logindata As String

    Dim f(50) As String
    Dim strvalues() As String


    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmOutboxWeb_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, so the form is maximized again whenever it
        ' regains focus.
        Me.WindowState = FormWindowState.Maximized
        ' WebReadFlag is False while readers are running (Start clears it, Stop sets it), so the
        ' buttons follow the reader state. This also overrides the Load defaults, so a form
        ' reopened while readers run shows Stop enabled.
        If WebReadFlag = False Then
            cmdstartread.Enabled = False
            cmdstopread.Enabled = True
        Else
            cmdstartread.Enabled = True
            cmdstopread.Enabled = False
        End If
    End Sub


    Private Sub FillProfile()
        ' Cleared first so a second call does not add the profile names twice.
        cmbprofile.Items.Clear()
        ' Uses the command and reader variables com and dr, which the slot handlers also use, so
        ' the reader must be closed before any other code reuses dr.
        com = New OleDbCommand("select * from VoiceProfile order by vprofilename", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbprofile.Items.Add(dr("vprofilename"))
        Loop
        dr.Close()
    End Sub
    Private Sub frmOutboxWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists are filled before any saved row is read, so the stored channel and profile
        ' text can match an item that is already in the list.
        Call FillChannel()
        Call FillProfile()
        path = "c:\brasatix\sms\"
        cmdstartread.Enabled = True
        cmdstopread.Enabled = False
        ' Every slot starts unticked, and the panels are then hidden explicitly, so only slots
        ' with a stored row end up visible after the reads below.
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

        ' Only the first row of webaudio is used; cmdsave_Click deletes the table before it
        ' inserts, so this code keeps it at one row or none.
        com = New OleDbCommand("select * from webaudio", con)
        dr = com.ExecuteReader()
        If dr.Read Then
            txtpath.Text = dr("audiopath")
            cmbprofile.Text = dr("voiceprofile")
        End If
        dr.Close()

        ' Slot 1's row is looked up by its fixed autono. A missing row leaves the slot unticked
        ' and its panel hidden.
        com1 = New OleDbCommand("select * from weboutbox where autono=1", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            ' Setting Checked to True raises chk1_CheckedChanged, which shows the panel and loads
            ' the same row through com and dr while dr1 is still open; the assignments below then
            ' write the same values again.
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
        ' Each slot block closes its reader before the next block points com1 and dr1 at a new
        ' query.
        dr1.Close()

        ' Slots 2 to 10 repeat the slot 1 block with their own autono and controls, so a change to
        ' the column list must be made in all ten blocks here, in the ten check box handlers and
        ' in cmdsave_Click.
        com1 = New OleDbCommand("select * from weboutbox where autono=2", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk2.Checked = True
            Me.Panel2.Show()
            txtmobid2.Text = dr1("mobiledeviceid")
            txtuser2.Text = dr1("username")
            txtpass2.Text = dr1("password")
            txtfetch2.Text = dr1("fetchsize")
            txtmaxqsize2.Text = dr1("queuesize")
            txtwebdelay2.Text = dr1("webdelay")
            txtqdelay2.Text = dr1("queuedelay")
            cmbchannel2.Text = dr1("channel")
            cmbpriority2.Text = dr1("priority")
        End If
        dr1.Close()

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

        com1 = New OleDbCommand("select * from weboutbox where autono=4", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk4.Checked = True
            Me.Panel4.Show()
            txtmobid4.Text = dr1("mobiledeviceid")
            txtuser4.Text = dr1("username")
            txtpass4.Text = dr1("password")
            txtfetch4.Text = dr1("fetchsize")
            txtmaxqsize4.Text = dr1("queuesize")
            txtwebdelay4.Text = dr1("webdelay")
            txtqdelay4.Text = dr1("queuedelay")
            cmbchannel4.Text = dr1("channel")
            cmbpriority4.Text = dr1("priority")
        End If
        dr1.Close()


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

        com1 = New OleDbCommand("select * from weboutbox where autono=6", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk6.Checked = True
            Me.Panel6.Show()
            txtmobid6.Text = dr1("mobiledeviceid")
            txtuser6.Text = dr1("username")
            txtpass6.Text = dr1("password")
            txtfetch6.Text = dr1("fetchsize")
            txtmaxqsize6.Text = dr1("queuesize")
            txtwebdelay6.Text = dr1("webdelay")
            txtqdelay6.Text = dr1("queuedelay")
            cmbchannel6.Text = dr1("channel")
            cmbpriority6.Text = dr1("priority")
        End If
        dr1.Close()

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

        com1 = New OleDbCommand("select * from weboutbox where autono=8", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk8.Checked = True
            Me.Panel8.Show()
            txtmobid8.Text = dr1("mobiledeviceid")
            txtuser8.Text = dr1("username")
            txtpass8.Text = dr1("password")
            txtfetch8.Text = dr1("fetchsize")
            txtmaxqsize8.Text = dr1("queuesize")
            txtwebdelay8.Text = dr1("webdelay")
            txtqdelay8.Text = dr1("queuedelay")
            cmbchannel8.Text = dr1("channel")
            cmbpriority8.Text = dr1("priority")
        End If
        dr1.Close()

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

        ' Slot 10 is the last slot; the form has no panels beyond ten, and the same limit of ten
        ' is used by the loop in cmdstartread_Click.
        com1 = New OleDbCommand("select * from weboutbox where autono=10", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            chk10.Checked = True
            Me.Panel10.Show()
            txtmobid10.Text = dr1("mobiledeviceid")
            txtuser10.Text = dr1("username")
            txtpass10.Text = dr1("password")
            txtfetch10.Text = dr1("fetchsize")
            txtmaxqsize10.Text = dr1("queuesize")
            txtwebdelay10.Text = dr1("webdelay")
            txtqdelay10.Text = dr1("queuedelay")
            cmbchannel10.Text = dr1("channel")
            cmbpriority10.Text = dr1("priority")
        End If
        dr1.Close()

    End Sub
    Private Sub FillChannel()
        ' Cleared first so reloading the lists cannot add the same channels twice.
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
        ' "Any" is always the first entry of each list, before the configured channels.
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
        ' ChannelStr is split on commas, so "1,2,3" gives the lists Any, 1, 2, 3. An empty
        ' ChannelStr still yields one element, so a blank item follows "Any".
        strvalues = ChannelStr.Split(",")
        ' Uses the class field i as the loop counter, so its value after the call is the last
        ' index of strvalues.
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
        ' The user can only pick an existing folder, and the dialog opens at the fixed start
        ' folder.
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = "C:\mp3\"
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A trailing backslash is appended so a file name can be joined straight onto the
            ' saved path; on Cancel the text box keeps its old value.
            txtpath.Text = FolderBrowserDialog1.SelectedPath + "\"
        End If
    End Sub

    Private Sub chk1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1.CheckedChanged
        ' Ticking shows the panel and loads slot 1; unticking only hides it, so the text boxes
        ' keep their values and the database row is not touched.
        If chk1.Checked = True Then

            Me.Panel1.Show()

            ' Uses com and dr, the pair FillProfile also uses, and closes dr before returning so
            ' the next user finds the reader closed.
            com = New OleDbCommand("select * from weboutbox where autono=1", con)
            dr = com.ExecuteReader
            If dr.Read Then
                ' Controls are found by name among Panel1's direct children, so each named control
                ' must sit directly on Panel1; a name that is not found returns Nothing and the
                ' Text assignment throws.
                Me.Panel1.Controls.Item("txtmobid1").Text = dr("mobiledeviceid")
                Me.Panel1.Controls.Item("txtuser1").Text = dr("username")
                Me.Panel1.Controls.Item("txtpass1").Text = dr("password")
                Me.Panel1.Controls.Item("txtfetch1").Text = dr("fetchsize")
                Me.Panel1.Controls.Item("txtmaxqsize1").Text = dr("queuesize")
                Me.Panel1.Controls.Item("txtwebdelay1").Text = dr("webdelay")
                Me.Panel1.Controls.Item("txtqdelay1").Text = dr("queuedelay")
                ' The reader matches column names without regard to case when no exact match
                ' exists, so "Channel" and "Priority" resolve to the same columns that Load reads
                ' as "channel" and "priority".
                Me.Panel1.Controls.Item("cmbchannel1").Text = dr("Channel")
                Me.Panel1.Controls.Item("cmbpriority1").Text = dr("Priority")
            Else
                ' With no stored row, only the mobile id is filled; the other fields keep whatever
                ' text they already had.
                r = New Random
                ' The upper bound of Next is exclusive, so num is an eight-digit number from
                ' 10000000 to 99999999, written as text into the id box.
                num = r.Next(10000000, 100000000)
                txtmobid1.Text = num
            End If
            dr.Close()
        Else
            Panel1.Hide()
        End If
    End Sub

    Private Sub cmdlogin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin1.Click
        ' The returned text, either "Successful" or "UnSuccessful", is shown in slot 1's status
        ' box. The same call is made for each slot by its own login button.
        txtstatus1.Text = LoginStatus(txtuser1.Text, txtpass1.Text, txtmobid1.Text)
    End Sub
    ''' <summary>
    ''' The parameters are untyped Objects, so any value can be passed; each one is turned into a
    ''' string by CStr before encoding.
    ''' </summary>
    Public Function LoginStatus(ByVal username, ByVal password, ByVal mobileid) As String
        newurl = "http://sms.example:8080/BlackBerryWebSMS/Mobilelogin.jsp"
        ' Each value is URL encoded so characters such as & or = in a password cannot break the
        ' form fields. For example, a user "ab" with password "x&y" and id 12345678 gives
        ' username=ab&password=x%26y&pinid=12345678.
        logindata = "username=" + WebUtility.UrlEncode(CStr(username)) + "&password=" + WebUtility.UrlEncode(CStr(password)) + "&pinid=" + WebUtility.UrlEncode(CStr(mobileid))
        Dim byteData As [Byte]()
        ' After URL encoding the body holds only ASCII characters, so ASCII encoding loses nothing
        ' and its byte count equals the string length.
        Dim encoding As New ASCIIEncoding
        byteData = encoding.GetBytes(logindata)
        ' The failure text is the default and is replaced only when the server reports success
        ' below.
        returnstr = "UnSuccessful"
        Try
            ' ContentLength has to be set before GetRequestStream, because the request writes its
            ' headers when the stream is opened.
            webreq = System.Net.WebRequest.Create(newurl)
            webreq.Method = "POST"
            webreq.ContentType = "application/x-www-form-urlencoded"
            webreq.ContentLength = byteData.Length
            Dim outputStream As System.IO.Stream = webreq.GetRequestStream()
            outputStream.Write(byteData, 0, byteData.Length)
            outputStream.Close()
            ' A response with an error status makes GetResponse throw a WebException, which ends
            ' up in the Catch block instead of reaching the header test.
            response = DirectCast(webreq.GetResponse(), System.Net.HttpWebResponse)
            ' Success is decided by the response header named "success" alone; the response body
            ' is never read.
            answer = response.GetResponseHeader("success")
            response.Close()
            ' The comparison is exact and case sensitive, so a header value of "Success" or a
            ' missing header leaves the result "UnSuccessful".
            If answer = "success" Then
                returnstr = "Successful"
            End If
            Return returnstr
        Catch ex As Exception
            ' Any failure while building, sending or reading the request is shown to the user in a
            ' message box, together with the exception text and stack trace.
            MsgBox(ex.ToString + ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Slots 2 to 10 copy the slot 1 handler with their own panel, autono and control names.
    ''' </summary>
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



    ''' <summary>
    ''' Panel4.Controls(name) is the same name lookup as Controls.Item(name) used for slots 1 to 3,
    ''' with the same rule that each control must be a direct child of the panel.
    ''' </summary>
    Private Sub chk4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4.CheckedChanged
        If chk4.Checked = True Then
            Panel4.Show()
            com = New OleDb.OleDbCommand("select * from weboutbox where autono=4", con)
            dr = com.ExecuteReader
            If dr.Read Then
                Panel4.Controls("txtmobid4").Text = dr("mobiledeviceid")
                Panel4.Controls("txtuser4").Text = dr("username")
                Panel4.Controls("txtpass4").Text = dr("password")
                Panel4.Controls("txtfetch4").Text = dr("fetchsize")
                Panel4.Controls("txtmaxqsize4").Text = dr("queuesize")
                Panel4.Controls("txtwebdelay4").Text = dr("webdelay")
                Panel4.Controls("txtqdelay4").Text = dr("queuedelay")
                Panel4.Controls("cmbchannel4").Text = dr("Channel")
                Panel4.Controls("cmbpriority4").Text = dr("Priority")
            Else
                r = New Random
                num = r.Next(10000000, 100000000)
                txtmobid4.Text = num
            End If
            dr.Close()
        Else
            Panel4.Hide()
        End If
    End Sub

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
    ''' Each slot's login button feeds that slot's own user, password and mobile id to the shared
    ''' LoginStatus function.
    ''' </summary>
    Private Sub cmdlogin2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin2.Click
        txtstatus2.Text = LoginStatus(txtuser2.Text, txtpass2.Text, txtmobid2.Text)
    End Sub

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

    Private Sub cmdstopread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopread.Click
        ' Stopping only sets the flag and swaps the buttons; nothing here waits for the reader
        ' threads or aborts them.
        WebReadFlag = True
        cmdstartread.Enabled = True
        cmdstopread.Enabled = False
    End Sub

    ''' <summary>Starts a reader for each checked slot over its saved settings: the mirror of cmdstopread_Click.</summary>
    Private Sub cmdstartread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartread.Click
        ' The flag is cleared before any thread starts, so a reader that tests the flag on its
        ' first pass sees reading as enabled.
        WebReadFlag = False
        For n As Integer = 1 To 10
            ' Find searches nested containers because its second argument is True, and (0) takes
            ' the first match. A slot whose check box name is missing would throw here, so every
            ' slot from 1 to 10 must have a chk control.
            If CType(Controls.Find("chk" & n, True)(0), CheckBox).Checked Then
                ' Priority text is turned into a number by Val and then CInt, so "2" gives 2 and
                ' empty or non-numeric text gives 0. The object and thread arrays are indexed by
                ' slot number, 1 to 10.
                objWebRead(n) = New WebRead(n, Controls.Find("cmbchannel" & n, True)(0).Text, CInt(Val(Controls.Find("cmbpriority" & n, True)(0).Text)))
                ' The threads are background threads, so they do not keep the process alive after
                ' the main form closes.
                thrWebRead(n) = New System.Threading.Thread(AddressOf objWebRead(n).ReadData) With {.IsBackground = True}
                thrWebRead(n).Start()
            End If
        Next
        cmdstartread.Enabled = False
        cmdstopread.Enabled = True
    End Sub


    ''' <summary>
    ''' OleDb binds ? placeholders by position, not by name, so these nine values must stay in the
    ''' order of the update's SET list and of the insert's columns after autono; the @ names are
    ''' labels only.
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

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' The audio settings are saved only when a path has been chosen. A blank path leaves the
        ' stored row unchanged even if the profile was edited.
        If txtpath.Text <> "" Then
            ' The table is emptied before the insert, so it holds at most one row, which is the
            ' row Load reads.
            com = New OleDbCommand("delete from webaudio", con)
            com.ExecuteNonQuery()
            ' The insert lists no columns, so the path and the profile bind to the table's first
            ' and second columns in table order.
            com1 = New OleDbCommand("insert into webaudio values (?,? ) ", con)
            com1.Parameters.AddWithValue("@path", txtpath.Text)
            com1.Parameters.AddWithValue("@profile", cmbprofile.Text)
            com1.ExecuteNonQuery()
        End If

        ' Only ticked slots are written. An unticked slot's stored row is neither updated nor
        ' deleted, so Load will show that slot ticked again.
        If chk1.Checked = True Then
            com1 = New OleDbCommand("Select * from weboutbox where autono=1", con)
            dr1 = com1.ExecuteReader
            ' An update or insert is chosen by whether the slot's autono row already exists, so
            ' saving twice updates the row instead of adding a duplicate.
            If dr1.Read = True Then
                com = New OleDbCommand("update weboutbox set mobiledeviceid=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 1 ", con)
            Else
                ' The insert gives the autono literally as the first value, so the table's first
                ' column must be autono, followed by the nine parameter columns in
                ' AddOutboxParameters order.
                com = New OleDbCommand("insert into weboutbox values (1,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            ' All values are passed as text from the boxes, so fetch size, queue size and delays
            ' are stored exactly as typed, without any range check in this form.
            AddOutboxParameters(com, txtmobid1.Text, txtuser1.Text, txtpass1.Text, txtfetch1.Text, txtmaxqsize1.Text, txtwebdelay1.Text, txtqdelay1.Text, cmbchannel1.Text, cmbpriority1.Text)
            com.ExecuteNonQuery()
            ' The existence-check reader is closed only after the write, and before the next slot
            ' reuses com1 and dr1.
            dr1.Close()
        End If
        ' Slots 2 to 10 repeat the slot 1 upsert with their own autono and controls.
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
        ' Slot 10 closes the save; the values written here are the ones cmdstartread_Click later
        ' reads from this slot's channel and priority boxes.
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
