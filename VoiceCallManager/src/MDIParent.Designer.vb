<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.contacttool = New System.Windows.Forms.ToolStripMenuItem
        Me.grouptool = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.inboxtool = New System.Windows.Forms.ToolStripMenuItem
        Me.outboxtool = New System.Windows.Forms.ToolStripMenuItem
        Me.senttool = New System.Windows.Forms.ToolStripMenuItem
        Me.failuretool = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuactivate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuvoicecall = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudetect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuoutdir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuoutweb = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuvcalldetail = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuvoiceprofile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuforward = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuforwardgroup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuforwarddir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuincomming = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugroupaudio = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugroupselaudio = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuschedule = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucompose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuschentries = New System.Windows.Forms.ToolStripMenuItem
        Me.mnustartsch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnustopsch = New System.Windows.Forms.ToolStripMenuItem
        Me.HTTPAPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhttp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuuser = New System.Windows.Forms.ToolStripMenuItem
        Me.mnureplyurl = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnumapsim = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetting1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusmssettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuregister = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuunregister = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuaboutus = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.startschtool = New System.Windows.Forms.ToolStripButton
        Me.stopschtool = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.messagelabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.Schedulelabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblfail = New System.Windows.Forms.Label
        Me.lblsuc = New System.Windows.Forms.Label
        Me.lblout = New System.Windows.Forms.Label
        Me.lblin = New System.Windows.Forms.Label
        Me.cmdinbox = New System.Windows.Forms.Button
        Me.cmdschedule = New System.Windows.Forms.Button
        Me.cmdfailure = New System.Windows.Forms.Button
        Me.cmdsent = New System.Windows.Forms.Button
        Me.cmdoutbox = New System.Windows.Forms.Button
        Me.cmdcompose = New System.Windows.Forms.Button
        Me.cmdcontact = New System.Windows.Forms.Button
        Me.cmdgroup = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.mnuactivate, Me.mnuvoicecall, Me.ToolsMenu, Me.mnuvoiceprofile, Me.mnuforward, Me.mnuincomming, Me.mnuschedule, Me.HTTPAPIToolStripMenuItem, Me.mnusetting, Me.mnuregister, Me.mnuunregister, Me.mnuaboutus, Me.mnuexit})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.ToolsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contacttool, Me.grouptool})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(48, 20)
        Me.FileMenu.Text = "Users"
        '
        'contacttool
        '
        Me.contacttool.Image = My.Resources.Resources.Contacts
        Me.contacttool.ImageTransparentColor = System.Drawing.Color.Black
        Me.contacttool.Name = "contacttool"
        Me.contacttool.Size = New System.Drawing.Size(134, 22)
        Me.contacttool.Text = "Contacts"
        '
        'grouptool
        '
        Me.grouptool.Image = My.Resources.Resources.Groups
        Me.grouptool.ImageTransparentColor = System.Drawing.Color.Black
        Me.grouptool.Name = "grouptool"
        Me.grouptool.Size = New System.Drawing.Size(134, 22)
        Me.grouptool.Text = "Groups"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.inboxtool, Me.outboxtool, Me.senttool, Me.failuretool})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(76, 20)
        Me.ViewMenu.Text = "My Folders"
        '
        'inboxtool
        '
        Me.inboxtool.Image = My.Resources.Resources.Inbox
        Me.inboxtool.Name = "inboxtool"
        Me.inboxtool.Size = New System.Drawing.Size(129, 22)
        Me.inboxtool.Text = "Inbox"
        '
        'outboxtool
        '
        Me.outboxtool.Image = My.Resources.Resources.Outbox
        Me.outboxtool.Name = "outboxtool"
        Me.outboxtool.Size = New System.Drawing.Size(129, 22)
        Me.outboxtool.Text = "Outbox"
        '
        'senttool
        '
        Me.senttool.Image = My.Resources.Resources.Sent
        Me.senttool.Name = "senttool"
        Me.senttool.Size = New System.Drawing.Size(129, 22)
        Me.senttool.Text = "Success"
        '
        'failuretool
        '
        Me.failuretool.Image = My.Resources.Resources.Failure
        Me.failuretool.Name = "failuretool"
        Me.failuretool.Size = New System.Drawing.Size(129, 22)
        Me.failuretool.Text = "Fail"
        '
        'mnuactivate
        '
        Me.mnuactivate.Name = "mnuactivate"
        Me.mnuactivate.Size = New System.Drawing.Size(64, 20)
        Me.mnuactivate.Text = "Activate"
        '
        'mnuvoicecall
        '
        Me.mnuvoicecall.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudetect, Me.mnuoutdir, Me.mnuoutweb, Me.mnuvcalldetail})
        Me.mnuvoicecall.Name = "mnuvoicecall"
        Me.mnuvoicecall.Size = New System.Drawing.Size(70, 20)
        Me.mnuvoicecall.Text = "Voice Call"
        '
        'mnudetect
        '
        Me.mnudetect.Image = My.Resources.Resources.Template
        Me.mnudetect.Name = "mnudetect"
        Me.mnudetect.Size = New System.Drawing.Size(211, 22)
        Me.mnudetect.Text = "Detect Devices"
        '
        'mnuoutdir
        '
        Me.mnuoutdir.Image = My.Resources.Resources.Outbox
        Me.mnuoutdir.Name = "mnuoutdir"
        Me.mnuoutdir.Size = New System.Drawing.Size(211, 22)
        Me.mnuoutdir.Text = "Outbox From Directory"
        '
        'mnuoutweb
        '
        Me.mnuoutweb.Image = My.Resources.Resources.Outbox
        Me.mnuoutweb.Name = "mnuoutweb"
        Me.mnuoutweb.Size = New System.Drawing.Size(211, 22)
        Me.mnuoutweb.Text = "Outbox From Web"
        '
        'mnuvcalldetail
        '
        Me.mnuvcalldetail.Image = My.Resources.Resources.AutoReplyEntry
        Me.mnuvcalldetail.Name = "mnuvcalldetail"
        Me.mnuvcalldetail.Size = New System.Drawing.Size(211, 22)
        Me.mnuvcalldetail.Text = "Voice Call Details"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(48, 20)
        Me.ToolsMenu.Text = "&Tools"
        Me.ToolsMenu.Visible = False
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'mnuvoiceprofile
        '
        Me.mnuvoiceprofile.Name = "mnuvoiceprofile"
        Me.mnuvoiceprofile.Size = New System.Drawing.Size(86, 20)
        Me.mnuvoiceprofile.Text = "Voice Profile"
        '
        'mnuforward
        '
        Me.mnuforward.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuforwardgroup, Me.mnuforwarddir})
        Me.mnuforward.Name = "mnuforward"
        Me.mnuforward.Size = New System.Drawing.Size(63, 20)
        Me.mnuforward.Text = "Forward"
        '
        'mnuforwardgroup
        '
        Me.mnuforwardgroup.Name = "mnuforwardgroup"
        Me.mnuforwardgroup.Size = New System.Drawing.Size(231, 22)
        Me.mnuforwardgroup.Text = "Forward - Group Audio File"
        '
        'mnuforwarddir
        '
        Me.mnuforwarddir.Name = "mnuforwarddir"
        Me.mnuforwarddir.Size = New System.Drawing.Size(231, 22)
        Me.mnuforwarddir.Text = "Forwarder From Directory"
        '
        'mnuincomming
        '
        Me.mnuincomming.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnugroupaudio, Me.mnugroupselaudio})
        Me.mnuincomming.Name = "mnuincomming"
        Me.mnuincomming.Size = New System.Drawing.Size(80, 20)
        Me.mnuincomming.Text = "InComming"
        '
        'mnugroupaudio
        '
        Me.mnugroupaudio.Name = "mnugroupaudio"
        Me.mnugroupaudio.Size = New System.Drawing.Size(297, 22)
        Me.mnugroupaudio.Text = "Autoreply - Group Audio File"
        '
        'mnugroupselaudio
        '
        Me.mnugroupselaudio.Name = "mnugroupselaudio"
        Me.mnugroupselaudio.Size = New System.Drawing.Size(297, 22)
        Me.mnugroupselaudio.Text = "AutoReply - Group Selection Audio File"
        '
        'mnuschedule
        '
        Me.mnuschedule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucompose, Me.mnuschentries, Me.mnustartsch, Me.mnustopsch})
        Me.mnuschedule.Name = "mnuschedule"
        Me.mnuschedule.Size = New System.Drawing.Size(69, 20)
        Me.mnuschedule.Text = "Schedule"
        '
        'mnucompose
        '
        Me.mnucompose.Image = My.Resources.Resources.Compose
        Me.mnucompose.Name = "mnucompose"
        Me.mnucompose.Size = New System.Drawing.Size(177, 22)
        Me.mnucompose.Text = "Compose"
        '
        'mnuschentries
        '
        Me.mnuschentries.Image = My.Resources.Resources.ScheduleEntry
        Me.mnuschentries.Name = "mnuschentries"
        Me.mnuschentries.Size = New System.Drawing.Size(177, 22)
        Me.mnuschentries.Text = "Schedule Entries"
        '
        'mnustartsch
        '
        Me.mnustartsch.Image = My.Resources.Resources.StartSchedular
        Me.mnustartsch.Name = "mnustartsch"
        Me.mnustartsch.Size = New System.Drawing.Size(177, 22)
        Me.mnustartsch.Text = "Start Schedule"
        '
        'mnustopsch
        '
        Me.mnustopsch.Image = My.Resources.Resources.StopSchedular
        Me.mnustopsch.Name = "mnustopsch"
        Me.mnustopsch.Size = New System.Drawing.Size(177, 22)
        Me.mnustopsch.Text = "Stop Schedule"
        '
        'HTTPAPIToolStripMenuItem
        '
        Me.HTTPAPIToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuhttp, Me.mnuuser, Me.mnureplyurl})
        Me.HTTPAPIToolStripMenuItem.Name = "HTTPAPIToolStripMenuItem"
        Me.HTTPAPIToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.HTTPAPIToolStripMenuItem.Text = "HTTP API"
        '
        'mnuhttp
        '
        Me.mnuhttp.Name = "mnuhttp"
        Me.mnuhttp.Size = New System.Drawing.Size(185, 22)
        Me.mnuhttp.Text = "HTTP Settings"
        '
        'mnuuser
        '
        Me.mnuuser.Name = "mnuuser"
        Me.mnuuser.Size = New System.Drawing.Size(185, 22)
        Me.mnuuser.Text = "User Management"
        '
        'mnureplyurl
        '
        Me.mnureplyurl.Name = "mnureplyurl"
        Me.mnureplyurl.Size = New System.Drawing.Size(185, 22)
        Me.mnureplyurl.Text = "Reply Url Setting"
        '
        'mnusetting
        '
        Me.mnusetting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumapsim, Me.mnusetting1, Me.mnusmssettings})
        Me.mnusetting.Name = "mnusetting"
        Me.mnusetting.Size = New System.Drawing.Size(64, 20)
        Me.mnusetting.Text = "Settings"
        '
        'mnumapsim
        '
        Me.mnumapsim.Name = "mnumapsim"
        Me.mnumapsim.Size = New System.Drawing.Size(179, 22)
        Me.mnumapsim.Text = "Map SIM Number"
        '
        'mnusetting1
        '
        Me.mnusetting1.Name = "mnusetting1"
        Me.mnusetting1.Size = New System.Drawing.Size(179, 22)
        Me.mnusetting1.Text = "Settings"
        '
        'mnusmssettings
        '
        Me.mnusmssettings.Name = "mnusmssettings"
        Me.mnusmssettings.Size = New System.Drawing.Size(179, 22)
        Me.mnusmssettings.Text = "SMS Settings"
        '
        'mnuregister
        '
        Me.mnuregister.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuregister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuregister.Name = "mnuregister"
        Me.mnuregister.Size = New System.Drawing.Size(63, 20)
        Me.mnuregister.Text = "Register"
        '
        'mnuunregister
        '
        Me.mnuunregister.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuunregister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuunregister.Name = "mnuunregister"
        Me.mnuunregister.Size = New System.Drawing.Size(78, 20)
        Me.mnuunregister.Text = "UnRegister"
        '
        'mnuaboutus
        '
        Me.mnuaboutus.Name = "mnuaboutus"
        Me.mnuaboutus.Size = New System.Drawing.Size(70, 20)
        Me.mnuaboutus.Text = "About Us"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(39, 20)
        Me.mnuexit.Text = "Exit"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.startschtool, Me.stopschtool})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'startschtool
        '
        Me.startschtool.Image = My.Resources.Resources.StartSchedular
        Me.startschtool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.startschtool.Name = "startschtool"
        Me.startschtool.Size = New System.Drawing.Size(111, 22)
        Me.startschtool.Text = "Start Schedular"
        '
        'stopschtool
        '
        Me.stopschtool.Image = My.Resources.Resources.StopSchedular
        Me.stopschtool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.stopschtool.Name = "stopschtool"
        Me.stopschtool.Size = New System.Drawing.Size(110, 22)
        Me.stopschtool.Text = "Stop Schedular"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.messagelabel, Me.Schedulelabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 724)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'messagelabel
        '
        Me.messagelabel.AutoSize = False
        Me.messagelabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.messagelabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messagelabel.Name = "messagelabel"
        Me.messagelabel.Size = New System.Drawing.Size(600, 17)
        Me.messagelabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Schedulelabel
        '
        Me.Schedulelabel.AutoSize = False
        Me.Schedulelabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.Schedulelabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedulelabel.Name = "Schedulelabel"
        Me.Schedulelabel.Size = New System.Drawing.Size(150, 17)
        Me.Schedulelabel.Text = "Schedule"
        Me.Schedulelabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Panel1.Controls.Add(Me.lblfail)
        Me.Panel1.Controls.Add(Me.lblsuc)
        Me.Panel1.Controls.Add(Me.lblout)
        Me.Panel1.Controls.Add(Me.lblin)
        Me.Panel1.Controls.Add(Me.cmdinbox)
        Me.Panel1.Controls.Add(Me.cmdschedule)
        Me.Panel1.Controls.Add(Me.cmdfailure)
        Me.Panel1.Controls.Add(Me.cmdsent)
        Me.Panel1.Controls.Add(Me.cmdoutbox)
        Me.Panel1.Controls.Add(Me.cmdcompose)
        Me.Panel1.Controls.Add(Me.cmdcontact)
        Me.Panel1.Controls.Add(Me.cmdgroup)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(180, 675)
        Me.Panel1.TabIndex = 9
        '
        'lblfail
        '
        Me.lblfail.AutoSize = True
        Me.lblfail.Location = New System.Drawing.Point(43, 310)
        Me.lblfail.Name = "lblfail"
        Me.lblfail.Size = New System.Drawing.Size(43, 13)
        Me.lblfail.TabIndex = 31
        Me.lblfail.Text = "Today :"
        '
        'lblsuc
        '
        Me.lblsuc.AutoSize = True
        Me.lblsuc.Location = New System.Drawing.Point(43, 269)
        Me.lblsuc.Name = "lblsuc"
        Me.lblsuc.Size = New System.Drawing.Size(43, 13)
        Me.lblsuc.TabIndex = 30
        Me.lblsuc.Text = "Today :"
        '
        'lblout
        '
        Me.lblout.AutoSize = True
        Me.lblout.Location = New System.Drawing.Point(43, 230)
        Me.lblout.Name = "lblout"
        Me.lblout.Size = New System.Drawing.Size(43, 13)
        Me.lblout.TabIndex = 29
        Me.lblout.Text = "Today :"
        '
        'lblin
        '
        Me.lblin.AutoSize = True
        Me.lblin.Location = New System.Drawing.Point(43, 190)
        Me.lblin.Name = "lblin"
        Me.lblin.Size = New System.Drawing.Size(43, 13)
        Me.lblin.TabIndex = 28
        Me.lblin.Text = "Today :"
        '
        'cmdinbox
        '
        Me.cmdinbox.FlatAppearance.BorderSize = 0
        Me.cmdinbox.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdinbox.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdinbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdinbox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdinbox.Image = My.Resources.Resources.Inbox
        Me.cmdinbox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdinbox.Location = New System.Drawing.Point(3, 157)
        Me.cmdinbox.Name = "cmdinbox"
        Me.cmdinbox.Size = New System.Drawing.Size(178, 36)
        Me.cmdinbox.TabIndex = 19
        Me.cmdinbox.Text = "Inbox"
        Me.cmdinbox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdinbox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdinbox.UseVisualStyleBackColor = True
        '
        'cmdschedule
        '
        Me.cmdschedule.FlatAppearance.BorderSize = 0
        Me.cmdschedule.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdschedule.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdschedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdschedule.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdschedule.Image = My.Resources.Resources.Schedule
        Me.cmdschedule.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdschedule.Location = New System.Drawing.Point(3, 117)
        Me.cmdschedule.Name = "cmdschedule"
        Me.cmdschedule.Size = New System.Drawing.Size(178, 36)
        Me.cmdschedule.TabIndex = 17
        Me.cmdschedule.Text = "Schedule"
        Me.cmdschedule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdschedule.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdschedule.UseVisualStyleBackColor = True
        '
        'cmdfailure
        '
        Me.cmdfailure.FlatAppearance.BorderSize = 0
        Me.cmdfailure.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdfailure.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdfailure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdfailure.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdfailure.Image = My.Resources.Resources.Failure
        Me.cmdfailure.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdfailure.Location = New System.Drawing.Point(2, 280)
        Me.cmdfailure.Name = "cmdfailure"
        Me.cmdfailure.Size = New System.Drawing.Size(178, 36)
        Me.cmdfailure.TabIndex = 16
        Me.cmdfailure.Text = "Fail"
        Me.cmdfailure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdfailure.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdfailure.UseVisualStyleBackColor = True
        '
        'cmdsent
        '
        Me.cmdsent.FlatAppearance.BorderSize = 0
        Me.cmdsent.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdsent.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdsent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdsent.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsent.Image = My.Resources.Resources.Sent
        Me.cmdsent.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsent.Location = New System.Drawing.Point(2, 239)
        Me.cmdsent.Name = "cmdsent"
        Me.cmdsent.Size = New System.Drawing.Size(178, 36)
        Me.cmdsent.TabIndex = 15
        Me.cmdsent.Text = "Success"
        Me.cmdsent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsent.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdsent.UseVisualStyleBackColor = True
        '
        'cmdoutbox
        '
        Me.cmdoutbox.FlatAppearance.BorderSize = 0
        Me.cmdoutbox.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdoutbox.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdoutbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdoutbox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdoutbox.Image = My.Resources.Resources.Outbox
        Me.cmdoutbox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdoutbox.Location = New System.Drawing.Point(2, 198)
        Me.cmdoutbox.Name = "cmdoutbox"
        Me.cmdoutbox.Size = New System.Drawing.Size(178, 36)
        Me.cmdoutbox.TabIndex = 14
        Me.cmdoutbox.Text = "Outbox"
        Me.cmdoutbox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdoutbox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdoutbox.UseVisualStyleBackColor = True
        '
        'cmdcompose
        '
        Me.cmdcompose.FlatAppearance.BorderSize = 0
        Me.cmdcompose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdcompose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdcompose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdcompose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcompose.Image = My.Resources.Resources.Compose1
        Me.cmdcompose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcompose.Location = New System.Drawing.Point(3, 79)
        Me.cmdcompose.Name = "cmdcompose"
        Me.cmdcompose.Size = New System.Drawing.Size(178, 36)
        Me.cmdcompose.TabIndex = 12
        Me.cmdcompose.Text = "Compose"
        Me.cmdcompose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcompose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdcompose.UseVisualStyleBackColor = True
        '
        'cmdcontact
        '
        Me.cmdcontact.FlatAppearance.BorderSize = 0
        Me.cmdcontact.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdcontact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdcontact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdcontact.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcontact.Image = My.Resources.Resources.Contacts
        Me.cmdcontact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcontact.Location = New System.Drawing.Point(3, 3)
        Me.cmdcontact.Name = "cmdcontact"
        Me.cmdcontact.Size = New System.Drawing.Size(178, 36)
        Me.cmdcontact.TabIndex = 10
        Me.cmdcontact.Text = "Contacts"
        Me.cmdcontact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcontact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdcontact.UseVisualStyleBackColor = True
        '
        'cmdgroup
        '
        Me.cmdgroup.FlatAppearance.BorderSize = 0
        Me.cmdgroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Salmon
        Me.cmdgroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkSalmon
        Me.cmdgroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdgroup.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdgroup.Image = My.Resources.Resources.Groups
        Me.cmdgroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdgroup.Location = New System.Drawing.Point(3, 41)
        Me.cmdgroup.Name = "cmdgroup"
        Me.cmdgroup.Size = New System.Drawing.Size(178, 36)
        Me.cmdgroup.TabIndex = 11
        Me.cmdgroup.Text = "Groups"
        Me.cmdgroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdgroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdgroup.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        '
        'MDIParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent"
        Me.Text = "Brasatix Voice Call Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnucompose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuschedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuschentries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnustartsch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnustopsch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contacttool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grouptool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents outboxtool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdgroup As System.Windows.Forms.Button
    Friend WithEvents cmdcontact As System.Windows.Forms.Button
    Friend WithEvents cmdcompose As System.Windows.Forms.Button
    Friend WithEvents cmdfailure As System.Windows.Forms.Button
    Friend WithEvents cmdsent As System.Windows.Forms.Button
    Friend WithEvents cmdoutbox As System.Windows.Forms.Button
    Friend WithEvents cmdschedule As System.Windows.Forms.Button
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents startschtool As System.Windows.Forms.ToolStripButton
    Friend WithEvents stopschtool As System.Windows.Forms.ToolStripButton
    Friend WithEvents senttool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents failuretool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents messagelabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Schedulelabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuaboutus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuregister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuunregister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuvoicecall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudetect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuoutdir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuoutweb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuvcalldetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuvoiceprofile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdinbox As System.Windows.Forms.Button
    Friend WithEvents inboxtool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforwardgroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforwarddir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuincomming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnugroupaudio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnugroupselaudio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTTPAPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhttp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuuser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnureplyurl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblfail As System.Windows.Forms.Label
    Friend WithEvents lblsuc As System.Windows.Forms.Label
    Friend WithEvents lblout As System.Windows.Forms.Label
    Friend WithEvents lblin As System.Windows.Forms.Label
    Friend WithEvents mnumapsim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusetting1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuactivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusmssettings As System.Windows.Forms.ToolStripMenuItem

End Class
