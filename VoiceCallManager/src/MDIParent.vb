' Runs the application's main MDI window. On load it restores the schedule state saved in the
' common application-data registry and reads dial and playback settings from the settings table
' over the OleDb connection. It labels the group and contact buttons with row counts and opens the
' voice-call child window. Menu items, toolbar buttons and command buttons route to helpers that
' reuse one live instance of each child form or create a new one parented to this window.
' StartSchedule and StopSchedule flip scheduleflag, the schedule thread and the paired start and
' stop controls, and CloseApplication saves those controls' enabled state so the next load can
' decide whether to restart the schedule.
Imports System.Data.OleDb

Partial Public Class MDIParent
    ''' <summary>
    ''' Shutdown guard: True while the window is open. CloseApplication clears it before calling
    ''' Me.Close, so the FormClosing that Me.Close raises does not re-enter CloseApplication.
    ''' </summary>
    Private flag As Boolean
    ''' <summary>
    ''' Enabled state of the start and stop schedule menus as saved at the last shutdown.
    ''' MDIParent_Load reads them once to choose between StartSchedule and StopSchedule.
    ''' </summary>
    Private startsch As Boolean
    Private stopsch As Boolean
    Private counter As Integer
    ''' <summary>
    ''' Loop index used by CloseApplication to walk the voice-call slots.
    ''' </summary>
    Private i As Integer

    Private Sub MDIParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing registry value converts to False or 0. Any read error is swallowed, so the
        ' flags not yet read stay False and the branch below then stops the schedule.
        Try
            flag = True
            startsch = CBool(Application.CommonAppDataRegistry.GetValue("StartSch"))
            stopsch = CBool(Application.CommonAppDataRegistry.GetValue("StopSch"))
            ' The registry delay is only a fallback, because a non-empty dialdelay column in the
            ' settings table overrides it a few lines below.
            DDelay = CInt(Application.CommonAppDataRegistry.GetValue("Delay"))
        Catch ex As Exception

        End Try

        ScreenW = Screen.PrimaryScreen.Bounds.Width
        ScreenH = Screen.PrimaryScreen.Bounds.Height

        ' con must already be open, since ExecuteReader needs an open connection. Only the first
        ' row of settings is used.
        com = New OleDbCommand("select * from settings", con)
        dr = com.ExecuteReader
        If dr.Read Then
            ' A DBNull column gives an empty string from ToString, so a null setting keeps the
            ' value the shared variable already holds instead of failing in CInt or CStr.
            If dr("dialdelay").ToString <> "" Then
                DDelay = CInt(dr("dialdelay"))
            End If
            If dr("defaultfile").ToString <> "" Then
                DefAudio = CStr(dr("defaultfile"))
            End If
            If dr("PlayType").ToString <> "" Then
                PlayType = CStr(dr("PlayType"))
            End If
            If dr("playdelay").ToString <> "" Then
                PDelay = CInt(dr("playdelay"))
            End If

        End If
        ' The reader is closed before the next command runs, because the connection is busy while
        ' a data reader is open on it.
        dr.Close()
        ' The saved values come from mnustartsch.Enabled and mnustopsch.Enabled, which
        ' StopSchedule and StartSchedule set as opposites. StartSch True means the schedule was
        ' stopped at exit, so it stays stopped. StartSch False with StopSch True means it was
        ' running, so it is restarted. Both False, as on a first run or after a failed read, also
        ' stops it.
        If startsch = False And stopsch = False Then
            Call StopSchedule()
        ElseIf startsch = True Then
            Call StopSchedule()
        Else
            Call StartSchedule()
        End If
        Dim count As Integer
        ' Each button caption carries its row count: 3 groups gives "Groups (3)", while zero
        ' leaves the bare label.
        com = New OleDbCommand("select count(*) from groupmaster", con)
        count = CInt(com.ExecuteScalar)
        If count <> 0 Then
            cmdgroup.Text = "Groups (" & count & ")"
        Else
            cmdgroup.Text = "Groups"
        End If


        ' Only contacts whose active column is True are counted.
        com = New OleDbCommand("select count(*) from contactmaster where active=True ", con)
        count = CInt(com.ExecuteScalar)
        If count <> 0 Then
            cmdcontact.Text = "Contacts (" & count & ")"
        Else
            cmdcontact.Text = "Contacts"
        End If
        ' The caption is refreshed once now and then again on every Timer1 tick.
        RefreshCaption()
        counter = 1
        Timer1.Enabled = True
        ' Exactly one of the register and unregister menus is visible, chosen by the registration
        ' state.
        If isRegisteredUser = True Then
            mnuregister.Visible = False
            mnuunregister.Visible = True
        Else
            mnuregister.Visible = True
            mnuunregister.Visible = False
        End If

        ' Uses the same reuse-or-create pattern as Contacts, so the voice-call window is open as a
        ' child from startup.
        If Not IsNothing(ObjVoiceCall) Then
            If Not ObjVoiceCall.IsDisposed Then
                ObjVoiceCall.Show()
                ObjVoiceCall.BringToFront()
            Else
                ObjVoiceCall = New frmStartVoiceCall
                ObjVoiceCall.MdiParent = Me
                ObjVoiceCall.Show()
            End If
        Else
            ObjVoiceCall = New frmStartVoiceCall
            ObjVoiceCall.MdiParent = Me
            ObjVoiceCall.Show()
        End If
        ' These flags get the same True values that CloseApplication sets during shutdown.
        dOutFlag = True
        WebReadFlag = True
        fOutFlag = True
    End Sub

    ''' <summary>
    ''' Keeps one contact window through ObjContact. A live instance is shown and raised. A missing
    ''' or disposed one is replaced by a new child of this window, since a closed modeless form is
    ''' disposed. The folder and form helpers below follow the same pattern, each with its own
    ''' variable.
    ''' </summary>
    Private Sub Contacts()
        If Not IsNothing(ObjContact) Then
            If Not ObjContact.IsDisposed Then
                ObjContact.Show()
                ObjContact.BringToFront()
            Else
                ObjContact = New frmContact
                ObjContact.MdiParent = Me
                ObjContact.Show()
            End If
        Else
            ObjContact = New frmContact
            ObjContact.MdiParent = Me
            ObjContact.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the group window, as in Contacts.
    ''' </summary>
    Private Sub Groups()
        If Not IsNothing(ObjGroup) Then
            If Not ObjGroup.IsDisposed Then
                ObjGroup.Show()
                ObjGroup.BringToFront()
            Else
                ObjGroup = New frmGroup
                ObjGroup.MdiParent = Me
                ObjGroup.Show()
            End If
        Else
            ObjGroup = New frmGroup
            ObjGroup.MdiParent = Me
            ObjGroup.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the inbox window, as in Contacts.
    ''' </summary>
    Private Sub InboxFolder()
        If Not IsNothing(ObjInbox) Then
            If Not ObjInbox.IsDisposed Then
                ObjInbox.Show()
                ObjInbox.BringToFront()
            Else
                ObjInbox = New frmInbox
                ObjInbox.MdiParent = Me
                ObjInbox.Show()
            End If
        Else
            ObjInbox = New frmInbox
            ObjInbox.MdiParent = Me
            ObjInbox.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the outbox window, as in Contacts.
    ''' </summary>
    Private Sub OutboxFolder()
        If Not IsNothing(ObjOutbox) Then
            If Not ObjOutbox.IsDisposed Then
                ObjOutbox.Show()
                ObjOutbox.BringToFront()
            Else
                ObjOutbox = New frmOutbox
                ObjOutbox.MdiParent = Me
                ObjOutbox.Show()
            End If
        Else
            ObjOutbox = New frmOutbox
            ObjOutbox.MdiParent = Me
            ObjOutbox.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the sent window, as in Contacts.
    ''' </summary>
    Private Sub SentFolder()
        If Not IsNothing(ObjSent) Then
            If Not ObjSent.IsDisposed Then
                ObjSent.Show()
                ObjSent.BringToFront()
            Else
                ObjSent = New frmSent
                ObjSent.MdiParent = Me
                ObjSent.Show()
            End If
        Else
            ObjSent = New frmSent
            ObjSent.MdiParent = Me
            ObjSent.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the failure window, as in Contacts.
    ''' </summary>
    Private Sub FailureFolder()
        If Not IsNothing(ObjFailure) Then
            If Not ObjFailure.IsDisposed Then
                ObjFailure.Show()
                ObjFailure.BringToFront()
            Else
                ObjFailure = New frmFailure
                ObjFailure.MdiParent = Me
                ObjFailure.Show()
            End If
        Else
            ObjFailure = New frmFailure
            ObjFailure.MdiParent = Me
            ObjFailure.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the schedule list window, as in Contacts.
    ''' </summary>
    Private Sub ScheduleForm()
        If Not IsNothing(ObjSchedule) Then
            If Not ObjSchedule.IsDisposed Then
                ObjSchedule.Show()
                ObjSchedule.BringToFront()
            Else
                ObjSchedule = New frmSchedule
                ObjSchedule.MdiParent = Me
                ObjSchedule.Show()
            End If
        Else
            ObjSchedule = New frmSchedule
            ObjSchedule.MdiParent = Me
            ObjSchedule.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuse-or-create for the compose window. Callers rely on ObjCompose referring to a live form
    ''' once this returns.
    ''' </summary>
    Private Sub ComposeForm()
        If Not IsNothing(ObjCompose) Then
            If Not ObjCompose.IsDisposed Then
                ObjCompose.Show()
                ObjCompose.BringToFront()
            Else
                ObjCompose = New frmCompose
                ObjCompose.MdiParent = Me
                ObjCompose.Show()
            End If
        Else
            ObjCompose = New frmCompose
            ObjCompose.MdiParent = Me
            ObjCompose.Show()
        End If
    End Sub

    ''' <summary>
    ''' Only signals the stop: it sets scheduleflag and drops objSchThr but does not wait for the
    ''' thread to end. The start controls are enabled and the stop controls disabled, and those
    ''' Enabled values are what CloseApplication saves.
    ''' </summary>
    Public Sub StopSchedule()
        ' Item 1 of the status strip holds the schedule status text, so the strip needs at least
        ' two items.
        StatusStrip.Items(1).Text = "Schedule Stopped....."
        scheduleflag = True
        startschtool.Enabled = True
        mnustartsch.Enabled = True
        stopschtool.Enabled = False
        mnustopsch.Enabled = False
        objSchThr = Nothing
    End Sub

    ''' <summary>
    ''' The mirror of StopSchedule: starts the schedule worker, which runs until scheduleflag is set.
    ''' </summary>
    Public Sub StartSchedule()
        StatusStrip.Items(1).Text = "Schedule Started....."
        ' Cleared before the new thread starts so the worker does not see a stop signal left over
        ' from an earlier StopSchedule.
        scheduleflag = False
        ' Disabling both start controls keeps the interface from launching a second worker while
        ' one is running.
        startschtool.Enabled = False
        mnustartsch.Enabled = False
        stopschtool.Enabled = True
        mnustopsch.Enabled = True
        objSchThr = New ScheduleThread
        ' A background thread does not keep the process alive, so Application.Exit can end the
        ' program even if the worker is still looping.
        thrSchedule = New System.Threading.Thread(AddressOf objSchThr.Run) With {.IsBackground = True}
        thrSchedule.Start()
    End Sub

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        ' Forces the guard on so CloseApplication takes its shutdown branch.
        flag = True
        CloseApplication()
    End Sub

    Private Sub MDIParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' False here means CloseApplication has already begun shutdown and called Me.Close, so it
        ' is not entered again.
        If flag = True Then
            CloseApplication()
        End If
    End Sub

    Private Sub CloseApplication()
        ' Written on every call, before the guard, so the next MDIParent_Load can restore the
        ' schedule state as traced there.
        Application.CommonAppDataRegistry.SetValue("StartSch", mnustartsch.Enabled)
        Application.CommonAppDataRegistry.SetValue("StopSch", mnustopsch.Enabled)
        If flag = True Then
            ' Cleared first so the FormClosing raised by Me.Close below skips CloseApplication.
            flag = False
            ' Shutdown is signalled to the workers by these True flags and by dropping objSchThr.
            ' Nothing here waits for the workers to stop.
            fOutFlag = True
            dOutFlag = True
            scheduleflag = True
            WebReadFlag = True
            objSchThr = Nothing

            ' Signals voice-call slots 1 through 10 to stop and releases their objects.
            For i = 1 To 10
                Voiceflag(i) = True
                objVoiceCallClass(i) = Nothing
            Next
            Me.Close()
            ' Application.Exit closes the remaining forms, and ExitThread ends the message loop on
            ' this thread.
            Application.Exit()
            Application.ExitThread()
        End If
    End Sub
    Private Sub startschtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startschtool.Click
        StartSchedule()
    End Sub

    Private Sub stopschtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stopschtool.Click
        StopSchedule()
    End Sub

    Private Sub mnustartsch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnustartsch.Click
        StartSchedule()
    End Sub

    Private Sub mnustopsch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnustopsch.Click
        StopSchedule()
    End Sub

    Private Sub cmdcompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcompose.Click
        ' After ComposeForm the form is live, so its checkbox can be set at once. The button opens
        ' an unscheduled compose.
        ComposeForm()
        ObjCompose.chkschedule.Checked = False
    End Sub

    Private Sub mnucompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnucompose.Click
        ComposeForm()
        ' The menu entry opens the same form with scheduling ticked. On a reused window this
        ' overwrites whatever the user had chosen.
        ObjCompose.chkschedule.Checked = True
    End Sub

    Private Sub mnuschentries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuschentries.Click
        ScheduleForm()
    End Sub

    Private Sub cmdschedule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdschedule.Click
        ScheduleForm()
    End Sub


    Private Sub contacttool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contacttool.Click
        Contacts()
    End Sub
    Private Sub cmdcontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcontact.Click
        Contacts()
    End Sub

    Private Sub grouptool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grouptool.Click
        Groups()
    End Sub

    Private Sub cmdgroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdgroup.Click
        Groups()
    End Sub

    Private Sub cmdoutbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdoutbox.Click
        OutboxFolder()
    End Sub

    Private Sub outboxtool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles outboxtool.Click
        OutboxFolder()
    End Sub
    Private Sub cmdsent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsent.Click
        SentFolder()
    End Sub

    Private Sub senttool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles senttool.Click
        SentFolder()
    End Sub

    Private Sub cmdfailure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdfailure.Click
        FailureFolder()
    End Sub

    Private Sub failuretool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles failuretool.Click
        FailureFolder()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Keeps the caption current while the window is open. Timer1 is enabled at the end of
        ' MDIParent_Load.
        RefreshCaption()
    End Sub

    Private Sub mnuaboutus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuaboutus.Click
        ' A new About window is created on each click and is not an MDI child, so repeated clicks
        ' open separate windows.
        ObjAboutUs = New frmAboutUs1
        ObjAboutUs.Show()
    End Sub

    Private Sub mnuvcalldetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvcalldetail.Click
        ' Reopens the voice-call window created at load if the user has closed it.
        If Not IsNothing(ObjVoiceCall) Then
            If Not ObjVoiceCall.IsDisposed Then
                ObjVoiceCall.Show()
                ObjVoiceCall.BringToFront()
            Else
                ObjVoiceCall = New frmStartVoiceCall
                ObjVoiceCall.MdiParent = Me
                ObjVoiceCall.Show()
            End If
        Else
            ObjVoiceCall = New frmStartVoiceCall
            ObjVoiceCall.MdiParent = Me
            ObjVoiceCall.Show()
        End If
    End Sub

    Private Sub mnudetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudetect.Click
        ' Search is cleared before the device window appears.
        Search = False
        If Not IsNothing(ObjDetectDevice) Then
            If Not ObjDetectDevice.IsDisposed Then
                ObjDetectDevice.Show()
                ObjDetectDevice.BringToFront()
            Else
                ObjDetectDevice = New frmDetectDevices
                ObjDetectDevice.MdiParent = Me
                ObjDetectDevice.Show()
            End If
        Else
            ObjDetectDevice = New frmDetectDevices
            ObjDetectDevice.MdiParent = Me
            ObjDetectDevice.Show()
        End If
        ' Runs for both new and reused windows, so the next button is hidden whenever the window
        ' is opened from this menu.
        ObjDetectDevice.cmdnext.Visible = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("c:\urlget.exe", "http://www.brasatix.co.in/index.html c:\local.html")
    End Sub

    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        ' The main window is hidden while the register dialog is up and is not shown again here.
        Dia1 = New Dialog1
        Dia1.Show()
        Me.Hide()
    End Sub

    Private Sub mnuunregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuunregister.Click
        ' Same as register: the unregister dialog is shown and the main window hidden.
        Dia2 = New Dialog2
        Dia2.Show()
        Me.Hide()
    End Sub

    Private Sub mnuoutdir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuoutdir.Click
        ' Reuse-or-create for the directory outbox window, as in Contacts.
        If Not IsNothing(ObjDirOutbox) Then
            If Not ObjDirOutbox.IsDisposed Then
                ObjDirOutbox.Show()
                ObjDirOutbox.BringToFront()
            Else
                ObjDirOutbox = New frmOutboxDirectory
                ObjDirOutbox.MdiParent = Me
                ObjDirOutbox.Show()
            End If
        Else
            ObjDirOutbox = New frmOutboxDirectory
            ObjDirOutbox.MdiParent = Me
            ObjDirOutbox.Show()
        End If
    End Sub

    Private Sub mnuoutweb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuoutweb.Click
        ' Reuse-or-create for the web outbox window, as in Contacts.
        If Not IsNothing(ObjWebOutbox) Then
            If Not ObjWebOutbox.IsDisposed Then
                ObjWebOutbox.Show()
                ObjWebOutbox.BringToFront()
            Else
                ObjWebOutbox = New frmOutboxWeb
                ObjWebOutbox.MdiParent = Me
                ObjWebOutbox.Show()
            End If
        Else
            ObjWebOutbox = New frmOutboxWeb
            ObjWebOutbox.MdiParent = Me
            ObjWebOutbox.Show()
        End If
    End Sub

    Private Sub mnuvoiceprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvoiceprofile.Click
        ' Reuse-or-create for the voice profile window, as in Contacts.
        If Not IsNothing(ObjVoicePrfl) Then
            If Not ObjVoicePrfl.IsDisposed Then
                ObjVoicePrfl.Show()
                ObjVoicePrfl.BringToFront()
            Else
                ObjVoicePrfl = New frmVoiceProfile
                ObjVoicePrfl.MdiParent = Me
                ObjVoicePrfl.Show()
            End If
        Else
            ObjVoicePrfl = New frmVoiceProfile
            ObjVoicePrfl.MdiParent = Me
            ObjVoicePrfl.Show()
        End If
    End Sub

    Private Sub cmdinbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdinbox.Click
        InboxFolder()
    End Sub

    Private Sub inboxtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inboxtool.Click
        InboxFolder()
    End Sub

    Private Sub mnuforwardgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuforwardgroup.Click
        ' Reuse-or-create for the group forwarding window, held in ObjForwardGroup.
        If Not IsNothing(ObjForwardGroup) Then
            If Not ObjForwardGroup.IsDisposed Then
                ObjForwardGroup.Show()
                ObjForwardGroup.BringToFront()
            Else
                ObjForwardGroup = New ForwardGroup
                ObjForwardGroup.MdiParent = Me
                ObjForwardGroup.Show()

            End If

        Else
            ObjForwardGroup = New ForwardGroup
            ObjForwardGroup.MdiParent = Me
            ObjForwardGroup.Show()
        End If
    End Sub

    Private Sub mnuforwarddir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuforwarddir.Click
        ' Reuse-or-create for the directory forwarding window, held in ObjForwordDirectory.
        If Not IsNothing(ObjForwordDirectory) Then
            If Not ObjForwordDirectory.IsDisposed Then
                ObjForwordDirectory.Show()
                ObjForwordDirectory.BringToFront()
            Else
                ObjForwordDirectory = New frmForwardFromDir
                ObjForwordDirectory.MdiParent = Me
                ObjForwordDirectory.Show()
            End If


        Else
            ObjForwordDirectory = New frmForwardFromDir
            ObjForwordDirectory.MdiParent = Me
            ObjForwordDirectory.Show()
        End If
    End Sub

    Private Sub mnugroupaudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugroupaudio.Click
        ' Reuse-or-create for the group-to-audio window.
        If Not IsNothing(ObjGroupAudio) Then
            If Not ObjGroupAudio.IsDisposed Then
                ObjGroupAudio.Show()
                ObjGroupAudio.BringToFront()
            Else
                ObjGroupAudio = New frmGroupToAudio
                ObjGroupAudio.MdiParent = Me
                ObjGroupAudio.Show()
            End If


        Else
            ObjGroupAudio = New frmGroupToAudio
            ObjGroupAudio.MdiParent = Me
            ObjGroupAudio.Show()
        End If
    End Sub

    Private Sub mnugroupselaudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugroupselaudio.Click
        ' Reuse-or-create for the second group-to-audio window, kept in its own variable,
        ' ObjGroupSelAudio.
        If Not IsNothing(ObjGroupSelAudio) Then
            If Not ObjGroupSelAudio.IsDisposed Then
                ObjGroupSelAudio.Show()
                ObjGroupSelAudio.BringToFront()
            Else
                ObjGroupSelAudio = New frmGroupToAudio1
                ObjGroupSelAudio.MdiParent = Me
                ObjGroupSelAudio.Show()
            End If


        Else
            ObjGroupSelAudio = New frmGroupToAudio1
            ObjGroupSelAudio.MdiParent = Me
            ObjGroupSelAudio.Show()
        End If
    End Sub

    Private Sub mnuhttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhttp.Click
        ' As with About, a new HTTP settings window opens outside the MDI area on each click.
        ObjHttpSettings = New frmHttpSettings
        ObjHttpSettings.Show()
    End Sub

    Private Sub mnuuser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuuser.Click
        ' Reuse-or-create for the user management window, as in Contacts.
        If Not IsNothing(ObjUserMgt) Then
            If Not ObjUserMgt.IsDisposed Then
                ObjUserMgt.Show()
                ObjUserMgt.BringToFront()
            Else
                ObjUserMgt = New frmUserManagement
                ObjUserMgt.MdiParent = Me
                ObjUserMgt.Show()
            End If
        Else
            ObjUserMgt = New frmUserManagement
            ObjUserMgt.MdiParent = Me
            ObjUserMgt.Show()
        End If
    End Sub

    Private Sub mnureplyurl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureplyurl.Click
        ' Reuse-or-create for the reply URL window, as in Contacts.
        If Not IsNothing(ObjReplyURL) Then
            If Not ObjReplyURL.IsDisposed Then
                ObjReplyURL.Show()
                ObjReplyURL.BringToFront()
            Else
                ObjReplyURL = New frmReplyURL
                ObjReplyURL.MdiParent = Me
                ObjReplyURL.Show()
            End If
        Else
            ObjReplyURL = New frmReplyURL
            ObjReplyURL.MdiParent = Me
            ObjReplyURL.Show()
        End If
    End Sub

    Private Sub mnusetting1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusetting1.Click
        ' Reuse-or-create for the settings window. Values saved there reach DDelay and the other
        ' settings only on the next MDIParent_Load.
        If Not IsNothing(ObjSetting) Then
            If Not ObjSetting.IsDisposed Then
                ObjSetting.Show()
                ObjSetting.BringToFront()
            Else
                ObjSetting = New frmSetting
                ObjSetting.MdiParent = Me
                ObjSetting.Show()
            End If
        Else
            ObjSetting = New frmSetting
            ObjSetting.MdiParent = Me
            ObjSetting.Show()
        End If
    End Sub

    Private Sub mnumapsim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumapsim.Click
        ' Reuse-or-create for the SIM card mapping window, as in Contacts.
        If Not IsNothing(ObjSimMap) Then
            If Not ObjSimMap.IsDisposed Then
                ObjSimMap.Show()
                ObjSimMap.BringToFront()
            Else
                ObjSimMap = New frmSimCardMap
                ObjSimMap.MdiParent = Me
                ObjSimMap.Show()
            End If
        Else
            ObjSimMap = New frmSimCardMap
            ObjSimMap.MdiParent = Me
            ObjSimMap.Show()
        End If
    End Sub

    Private Sub mnuactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuactivate.Click
        ' Reuse-or-create for the activation window, as in Contacts.
        If Not IsNothing(ObjActivate) Then
            If Not ObjActivate.IsDisposed Then
                ObjActivate.Show()
                ObjActivate.BringToFront()
            Else
                ObjActivate = New frmActivate
                ObjActivate.MdiParent = Me
                ObjActivate.Show()
            End If
        Else
            ObjActivate = New frmActivate
            ObjActivate.MdiParent = Me
            ObjActivate.Show()
        End If
    End Sub

    Private Sub mnusmssettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusmssettings.Click
        ' Reuse-or-create for the SMS settings window, as in Contacts.
        If Not IsNothing(ObjSMSSetting) Then
            If Not ObjSMSSetting.IsDisposed Then
                ObjSMSSetting.Show()
                ObjSMSSetting.BringToFront()
            Else
                ObjSMSSetting = New frmSMSSetting
                ObjSMSSetting.MdiParent = Me
                ObjSMSSetting.Show()
            End If
        Else
            ObjSMSSetting = New frmSMSSetting
            ObjSMSSetting.MdiParent = Me
            ObjSMSSetting.Show()
        End If
    End Sub

End Class
