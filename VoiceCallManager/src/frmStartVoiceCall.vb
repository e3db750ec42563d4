' A form that runs up to ten voice-call channels side by side, each with its own start and stop
' buttons and volume box. On load it shows only the channels listed in the portsetting table.
' Starting a channel builds a VoiceCallClass and runs its PlayVoiceCall on a background thread.
' Stopping sets that channel's Voiceflag entry. The form and the workers share arrays indexed 1 to
' 10 (Voiceflag, thrVoiceCall, objVoiceCallClass, VoiceLog, MobNo and others), and Timer1 polls
' them to refresh channel 1's display.
Option Explicit On


Imports System.Web
Imports System.IO.Ports
Public Class frmStartVoiceCall
    Public Sub New()
        InitializeComponent()
        ' The start buttons are wired here because their handlers have no Handles clause; adding
        ' one as well would make a single click start the channel twice.
        AddHandler cmdstart1.Click, AddressOf cmdstart1_Click
        AddHandler cmdstart2.Click, AddressOf cmdstart2_Click
        AddHandler cmdstart3.Click, AddressOf cmdstart3_Click
        AddHandler cmdstart4.Click, AddressOf cmdstart4_Click
        AddHandler cmdstart5.Click, AddressOf cmdstart5_Click
        AddHandler cmdstart6.Click, AddressOf cmdstart6_Click
        AddHandler cmdstart7.Click, AddressOf cmdstart7_Click
        AddHandler cmdstart8.Click, AddressOf cmdstart8_Click
        AddHandler cmdstart9.Click, AddressOf cmdstart9_Click
        AddHandler cmdstart10.Click, AddressOf cmdstart10_Click
        AddHandler cmdstartall.Click, AddressOf cmdstartall_Click
    End Sub

    Private Sub frmStartVoiceCall_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on every activation, not just the first, so the form goes back to maximized
        ' whenever it regains focus.
        WindowState = FormWindowState.Maximized 'full screen
    End Sub

    Private Sub frmStartVoiceCall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' No channel is running yet, so every stop button starts disabled; the start handlers
        ' enable each one only after its worker thread has started.
        cmdstop1.Enabled = False
        cmdstop2.Enabled = False
        cmdstop3.Enabled = False
        cmdstop4.Enabled = False
        cmdstop5.Enabled = False
        cmdstop6.Enabled = False
        cmdstop7.Enabled = False
        cmdstop8.Enabled = False
        cmdstop9.Enabled = False
        cmdstop10.Enabled = False
        cmdstopall.Enabled = False

        ' The integer 50 is turned into the text "50"; StartChannel later reads this text back
        ' through Val as the channel's volume.
        cmbvol1.Text = 50
        cmbvol2.Text = 50
        cmbvol3.Text = 50
        cmbvol4.Text = 50
        cmbvol5.Text = 50
        cmbvol6.Text = 50
        cmbvol7.Text = 50
        cmbvol8.Text = 50
        cmbvol9.Text = 50
        cmbvol10.Text = 50
        ' This must run before Start All is used, because cmdstartall_Click skips channels whose
        ' containing control is hidden.
        ShowChannels()
    End Sub

    ''' <summary>Shows the box of each channel that portsetting holds, with its port, sound card and device.</summary>
    Public Sub ShowChannels()
        For n As Integer = 1 To 10
            ' Every box is hidden first so that only channels with a portsetting row end up
            ' visible; Find with searchAll set to True also looks inside nested containers, and
            ' indexing (0) throws if no control of that name exists.
            Controls.Find("GroupBox" & n, True)(0).Visible = False
        Next
        com = New OleDb.OleDbCommand("select * from portsetting", con)
        dr = com.ExecuteReader
        While dr.Read
            ' Mid from position 8 drops the seven characters of "Channel", so "Channel3" gives 3
            ' and "Channel12" gives 12, which the range check then rejects; Val of text with no
            ' number gives 0, which is also rejected.
            Dim n As String = Val(Mid(dr("channel"), 8))
            If n >= 1 And n <= 10 Then
                ' If two rows name the same channel, the later row's port, sound card and device
                ' text replaces the earlier one's.
                Controls.Find("GroupBox" & n, True)(0).Visible = True
                Controls.Find("lblcom" & n, True)(0).Text = "COM Port : " & dr("comport")
                Controls.Find("lblsound" & n, True)(0).Text = "Sound Card : " & dr("soundcard").ToString
                Controls.Find("lbldetail" & n, True)(0).Text = dr("devicetype") & ", " & dr("inorout")
            End If
        End While
        ' The reader is shared through the module-level dr, so it has to be closed before any
        ' other command can use the same connection.
        dr.Close()
    End Sub

    Private Sub cmdstop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop1.Click
        cmdstart1.Enabled = True
        cmdstop1.Enabled = False
        cmbvol1.Enabled = True
        ' Setting the flag is what ends the call loop on the worker thread.
        Voiceflag(1) = True
        ' Setting this to Nothing only drops the form's reference and does not stop the thread;
        ' the thread ends on its own once it sees the flag.
        thrVoiceCall(1) = Nothing
        ' The path is written with backslashes and then converted to the platform's separator, so
        ' the zero-strength image loads on any OS.
        PBSignal1.Load((AppPath & "\Resources\Signal_strength_0.png").Replace("\", IO.Path.DirectorySeparatorChar))
    End Sub

    Private Sub cmdstop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop2.Click
        cmdstart2.Enabled = True
        cmdstop2.Enabled = False
        cmbvol2.Enabled = True
        Voiceflag(2) = True
        thrVoiceCall(2) = Nothing
    End Sub

    Private Sub cmdstop3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop3.Click
        cmdstart3.Enabled = True
        cmdstop3.Enabled = False
        cmbvol3.Enabled = True
        Voiceflag(3) = True
        thrVoiceCall(3) = Nothing
    End Sub

    Private Sub cmdstop4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop4.Click
        cmdstart4.Enabled = True
        cmdstop4.Enabled = False
        cmbvol4.Enabled = True
        Voiceflag(4) = True
        thrVoiceCall(4) = Nothing
    End Sub

    Private Sub cmdstop5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop5.Click
        cmdstart5.Enabled = True
        cmdstop5.Enabled = False
        cmbvol5.Enabled = True
        Voiceflag(5) = True
        thrVoiceCall(5) = Nothing
    End Sub

    Private Sub cmdstop6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop6.Click
        cmdstart6.Enabled = True
        cmdstop6.Enabled = False
        cmbvol6.Enabled = True
        Voiceflag(6) = True
        thrVoiceCall(6) = Nothing
    End Sub

    Private Sub cmdstop7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop7.Click
        cmdstart7.Enabled = True
        cmdstop7.Enabled = False
        cmbvol7.Enabled = True
        Voiceflag(7) = True
        thrVoiceCall(7) = Nothing
    End Sub

    Private Sub cmdstop8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop8.Click
        cmdstart8.Enabled = True
        cmdstop8.Enabled = False
        cmbvol8.Enabled = True
        Voiceflag(8) = True
        thrVoiceCall(8) = Nothing
    End Sub

    Private Sub cmdstop9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop9.Click
        cmdstart9.Enabled = True
        cmdstop9.Enabled = False
        cmbvol9.Enabled = True
        Voiceflag(9) = True
        thrVoiceCall(9) = Nothing
    End Sub

    Private Sub cmdstop10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop10.Click
        cmdstart10.Enabled = True
        cmdstop10.Enabled = False
        cmbvol10.Enabled = True
        Voiceflag(10) = True
        thrVoiceCall(10) = Nothing
    End Sub

    Private Sub cmdstopall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopall.Click
        ' An enabled stop button means that channel is running, so only running channels are
        ' stopped; each block repeats the steps of the matching single-channel stop handler.
        If cmdstop1.Enabled = True Then
            cmdstart1.Enabled = True
            cmdstop1.Enabled = False
            cmbvol1.Enabled = True
            Voiceflag(1) = True
            thrVoiceCall(1) = Nothing
            PBSignal1.Load((AppPath & "\Resources\Signal_strength_0.png").Replace("\", IO.Path.DirectorySeparatorChar))
        End If
        If cmdstop2.Enabled = True Then
            cmdstart2.Enabled = True
            cmdstop2.Enabled = False
            cmbvol2.Enabled = True
            Voiceflag(2) = True
            thrVoiceCall(2) = Nothing
        End If
        If cmdstop3.Enabled = True Then
            cmdstart3.Enabled = True
            cmdstop3.Enabled = False
            cmbvol3.Enabled = True
            Voiceflag(3) = True
            thrVoiceCall(3) = Nothing
        End If
        If cmdstop4.Enabled = True Then
            cmdstart4.Enabled = True
            cmdstop4.Enabled = False
            cmbvol4.Enabled = True
            Voiceflag(4) = True
            thrVoiceCall(4) = Nothing
        End If
        If cmdstop5.Enabled = True Then
            cmdstart5.Enabled = True
            cmdstop5.Enabled = False
            cmbvol5.Enabled = True
            Voiceflag(5) = True
            thrVoiceCall(5) = Nothing
        End If
        If cmdstop6.Enabled = True Then
            cmdstart6.Enabled = True
            cmdstop6.Enabled = False
            cmbvol6.Enabled = True
            Voiceflag(6) = True
            thrVoiceCall(6) = Nothing
        End If
        If cmdstop7.Enabled = True Then
            cmdstart7.Enabled = True
            cmdstop7.Enabled = False
            cmbvol7.Enabled = True
            Voiceflag(7) = True
            thrVoiceCall(7) = Nothing
        End If
        If cmdstop8.Enabled = True Then
            cmdstart8.Enabled = True
            cmdstop8.Enabled = False
            cmbvol8.Enabled = True
            Voiceflag(8) = True
            thrVoiceCall(8) = Nothing
        End If
        If cmdstop9.Enabled = True Then
            cmdstart9.Enabled = True
            cmdstop9.Enabled = False
            cmbvol9.Enabled = True
            Voiceflag(9) = True
            thrVoiceCall(9) = Nothing
        End If
        If cmdstop10.Enabled = True Then
            cmdstart10.Enabled = True
            cmdstop10.Enabled = False
            cmbvol10.Enabled = True
            Voiceflag(10) = True
            thrVoiceCall(10) = Nothing
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A disabled start button means channel 1 is running; once it is stopped the labels keep
        ' their last values.
        If cmdstart1.Enabled = False Then
            ' These arrays are written by the worker threads. Reading them here on the UI timer
            ' means the worker never touches controls directly.
            lblmobile1.Text = MobNo(1)
            lblaudiofile1.Text = Afile(1)
            lblduration1.Text = durtn(1)
            lblstatus1.Text = Status(1)
            txtlog1.Text = VoiceLog(1)
            ' An empty path means no signal image is available yet, so the current picture is left
            ' as it is.
            If ObjPBSignal(1) <> "" Then
                PBSignal1.Load(ObjPBSignal(1))
            End If
            If ObjMobNo(1) <> Nothing Then
                lblmob1.Text = "(" + ObjMobNo(1) + ")"
            Else
                ' Channel 1 shows "Not Mapped" when no number is held for it.
                lblmob1.Text = "Not Mapped"
            End If

        End If

    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        ' All ten shared logs are cleared whether or not their channels are running; channel 1's
        ' box shows the cleared text on the next timer tick.
        VoiceLog(1) = " "
        VoiceLog(2) = " "
        VoiceLog(3) = " "
        VoiceLog(4) = " "
        VoiceLog(5) = " "
        VoiceLog(6) = " "
        VoiceLog(7) = " "
        VoiceLog(8) = " "
        VoiceLog(9) = " "
        VoiceLog(10) = " "
    End Sub

    Private Sub txtlog1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlog1.Click
        ' Clicking selects the whole log, so it can be copied in one step.
        txtlog1.SelectAll()
    End Sub
    ''' <summary>
    ''' Starts channel n: the mirror of its Stop handler. The engine reads the channel's port
    ''' setting, then calls on its own thread until Voiceflag(n) is set.
    ''' </summary>
    Private Sub StartChannel(ByVal n As Integer, ByVal start As Button, ByVal [stop] As Button, ByVal vol As ComboBox)
        ' The log and the stop flag are reset before the worker is built. A flag left True by an
        ' earlier stop would end the new call loop at once.
        VoiceLog(n) = ""
        Voiceflag(n) = False
        Try
            ' The volume comes from the combo text through Val and CInt, so "75" gives 75 and
            ' non-numeric text gives 0; the channel name uses the same "Channel" prefix that
            ' ShowChannels strips from portsetting rows.
            objVoiceCallClass(n) = New VoiceCallClass("Channel" & n, n, CInt(Val(vol.Text)))
        Catch ex As Exception
            ' If construction fails, the message box is titled with the channel, and the method
            ' returns before any button changes, so the channel can be started again.
            MsgBox(ex.Message, , "Channel" & n)
            Exit Sub
        End Try
        ' As a background thread, the worker does not keep the process alive once the form's
        ' program exits.
        thrVoiceCall(n) = New System.Threading.Thread(AddressOf objVoiceCallClass(n).PlayVoiceCall) With {.IsBackground = True}
        thrVoiceCall(n).Start()
        ' The buttons are switched only after the thread has started; stop handlers and Start All
        ' rely on these enabled states to tell which channels are running.
        start.Enabled = False
        [stop].Enabled = True
        vol.Enabled = False
    End Sub

    Private Sub cmdstart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(1, cmdstart1, cmdstop1, cmbvol1)
    End Sub

    Private Sub cmdstart2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(2, cmdstart2, cmdstop2, cmbvol2)
    End Sub

    Private Sub cmdstart3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(3, cmdstart3, cmdstop3, cmbvol3)
    End Sub

    Private Sub cmdstart4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(4, cmdstart4, cmdstop4, cmbvol4)
    End Sub

    Private Sub cmdstart5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(5, cmdstart5, cmdstop5, cmbvol5)
    End Sub

    Private Sub cmdstart6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(6, cmdstart6, cmdstop6, cmbvol6)
    End Sub

    Private Sub cmdstart7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(7, cmdstart7, cmdstop7, cmbvol7)
    End Sub

    Private Sub cmdstart8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(8, cmdstart8, cmdstop8, cmbvol8)
    End Sub

    Private Sub cmdstart9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(9, cmdstart9, cmdstop9, cmbvol9)
    End Sub

    Private Sub cmdstart10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartChannel(10, cmdstart10, cmdstop10, cmbvol10)
    End Sub

    ''' <summary>Starts every shown channel that is not running: the mirror of cmdstopall_Click.</summary>
    Private Sub cmdstartall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The arrays are zero-based, so channel n uses index n - 1, and all three must list their
        ' controls in the same channel order.
        Dim starts() As Button = {cmdstart1, cmdstart2, cmdstart3, cmdstart4, cmdstart5, cmdstart6, cmdstart7, cmdstart8, cmdstart9, cmdstart10}
        Dim stops() As Button = {cmdstop1, cmdstop2, cmdstop3, cmdstop4, cmdstop5, cmdstop6, cmdstop7, cmdstop8, cmdstop9, cmdstop10}
        Dim vols() As ComboBox = {cmbvol1, cmbvol2, cmbvol3, cmbvol4, cmbvol5, cmbvol6, cmbvol7, cmbvol8, cmbvol9, cmbvol10}
        For n As Integer = 1 To 10
            ' A channel is started only when it is idle and its container is visible. A channel
            ' that fails in StartChannel keeps its start button enabled, and the loop goes on to
            ' the rest.
            If starts(n - 1).Enabled And starts(n - 1).Parent.Visible Then StartChannel(n, starts(n - 1), stops(n - 1), vols(n - 1))
        Next
    End Sub
End Class
