<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompose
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.rbmulticolumn = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.rbgroupfile = New System.Windows.Forms.RadioButton
        Me.rbgroup = New System.Windows.Forms.RadioButton
        Me.rbsingle = New System.Windows.Forms.RadioButton
        Me.group1 = New System.Windows.Forms.GroupBox
        Me.PanelText1 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbpro1 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtText1 = New System.Windows.Forms.TextBox
        Me.PanelAud1 = New System.Windows.Forms.Panel
        Me.txtaudio1 = New System.Windows.Forms.TextBox
        Me.cmbaudio1 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.rdoaudio1 = New System.Windows.Forms.RadioButton
        Me.rdotextf1 = New System.Windows.Forms.RadioButton
        Me.rdotext1 = New System.Windows.Forms.RadioButton
        Me.cmbpriority1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbchannel1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdformat = New System.Windows.Forms.Button
        Me.txtmobileno = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdpath = New System.Windows.Forms.Button
        Me.txtpath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbformat = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelTextF1 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbprof1 = New System.Windows.Forms.ComboBox
        Me.cmdtext1 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txttextf1 = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.sendtool = New System.Windows.Forms.ToolStripButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.chkschedule = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtptime = New System.Windows.Forms.DateTimePicker
        Me.dtpdate = New System.Windows.Forms.DateTimePicker
        Me.cmdsend = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.group3 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbchannel3 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmbpriority3 = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbprof3 = New System.Windows.Forms.ComboBox
        Me.txtsms3 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbto3 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmdpath3 = New System.Windows.Forms.Button
        Me.txtpath3 = New System.Windows.Forms.TextBox
        Me.group2 = New System.Windows.Forms.GroupBox
        Me.cmdcancelsearch = New System.Windows.Forms.Button
        Me.cmdsearch = New System.Windows.Forms.Button
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.chkall = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkcontact = New System.Windows.Forms.CheckedListBox
        Me.PanelTextF2 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmbprof2 = New System.Windows.Forms.ComboBox
        Me.cmdtext2 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.txttextf2 = New System.Windows.Forms.TextBox
        Me.PanelText2 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbpro2 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtText2 = New System.Windows.Forms.TextBox
        Me.PanelAud2 = New System.Windows.Forms.Panel
        Me.cmdaudio2 = New System.Windows.Forms.Button
        Me.txtaudio2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdoaudio2 = New System.Windows.Forms.RadioButton
        Me.rdotextf2 = New System.Windows.Forms.RadioButton
        Me.rdotext2 = New System.Windows.Forms.RadioButton
        Me.cmbpriority2 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbchannel2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstGroup = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.txtpre = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.group1.SuspendLayout()
        Me.PanelText1.SuspendLayout()
        Me.PanelAud1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelTextF1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.group3.SuspendLayout()
        Me.group2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelTextF2.SuspendLayout()
        Me.PanelText2.SuspendLayout()
        Me.PanelAud2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.rbmulticolumn)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.rbgroupfile)
        Me.GroupBox2.Controls.Add(Me.rbgroup)
        Me.GroupBox2.Controls.Add(Me.rbsingle)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(518, 106)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Call Type"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(303, 84)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(119, 14)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "(Text to Speech)"
        '
        'rbmulticolumn
        '
        Me.rbmulticolumn.AutoSize = True
        Me.rbmulticolumn.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbmulticolumn.Location = New System.Drawing.Point(32, 82)
        Me.rbmulticolumn.Name = "rbmulticolumn"
        Me.rbmulticolumn.Size = New System.Drawing.Size(271, 18)
        Me.rbmulticolumn.TabIndex = 8
        Me.rbmulticolumn.Text = "Group Voice Call From Multi Column File"
        Me.rbmulticolumn.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(219, 62)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(86, 14)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "(Audio File)"
        '
        'rbgroupfile
        '
        Me.rbgroupfile.AutoSize = True
        Me.rbgroupfile.Location = New System.Drawing.Point(32, 60)
        Me.rbgroupfile.Name = "rbgroupfile"
        Me.rbgroupfile.Size = New System.Drawing.Size(187, 18)
        Me.rbgroupfile.TabIndex = 3
        Me.rbgroupfile.Text = "Group Voice Call From File"
        Me.rbgroupfile.UseVisualStyleBackColor = True
        '
        'rbgroup
        '
        Me.rbgroup.AutoSize = True
        Me.rbgroup.Location = New System.Drawing.Point(32, 39)
        Me.rbgroup.Name = "rbgroup"
        Me.rbgroup.Size = New System.Drawing.Size(127, 18)
        Me.rbgroup.TabIndex = 2
        Me.rbgroup.Text = "Group Voice Call"
        Me.rbgroup.UseVisualStyleBackColor = True
        '
        'rbsingle
        '
        Me.rbsingle.AutoSize = True
        Me.rbsingle.Location = New System.Drawing.Point(32, 18)
        Me.rbsingle.Name = "rbsingle"
        Me.rbsingle.Size = New System.Drawing.Size(127, 18)
        Me.rbsingle.TabIndex = 1
        Me.rbsingle.Text = "Single Voice Call"
        Me.rbsingle.UseVisualStyleBackColor = True
        '
        'group1
        '
        Me.group1.Controls.Add(Me.PanelText1)
        Me.group1.Controls.Add(Me.PanelAud1)
        Me.group1.Controls.Add(Me.Panel5)
        Me.group1.Controls.Add(Me.cmbpriority1)
        Me.group1.Controls.Add(Me.Label8)
        Me.group1.Controls.Add(Me.cmbchannel1)
        Me.group1.Controls.Add(Me.Label1)
        Me.group1.Controls.Add(Me.cmdformat)
        Me.group1.Controls.Add(Me.txtmobileno)
        Me.group1.Controls.Add(Me.Label5)
        Me.group1.Controls.Add(Me.cmdpath)
        Me.group1.Controls.Add(Me.txtpath)
        Me.group1.Controls.Add(Me.Label2)
        Me.group1.Controls.Add(Me.cmbformat)
        Me.group1.Controls.Add(Me.Label4)
        Me.group1.Controls.Add(Me.PanelTextF1)
        Me.group1.Location = New System.Drawing.Point(16, 180)
        Me.group1.Name = "group1"
        Me.group1.Size = New System.Drawing.Size(772, 275)
        Me.group1.TabIndex = 8
        Me.group1.TabStop = False
        Me.group1.Text = "Send Voice Call"
        '
        'PanelText1
        '
        Me.PanelText1.Controls.Add(Me.Label15)
        Me.PanelText1.Controls.Add(Me.cmbpro1)
        Me.PanelText1.Controls.Add(Me.Label19)
        Me.PanelText1.Controls.Add(Me.txtText1)
        Me.PanelText1.Location = New System.Drawing.Point(332, 218)
        Me.PanelText1.Name = "PanelText1"
        Me.PanelText1.Size = New System.Drawing.Size(736, 85)
        Me.PanelText1.TabIndex = 27
        Me.PanelText1.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(28, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 14)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Profile :"
        '
        'cmbpro1
        '
        Me.cmbpro1.FormattingEnabled = True
        Me.cmbpro1.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbpro1.Location = New System.Drawing.Point(95, 57)
        Me.cmbpro1.Name = "cmbpro1"
        Me.cmbpro1.Size = New System.Drawing.Size(159, 22)
        Me.cmbpro1.TabIndex = 28
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(40, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 14)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Text :"
        '
        'txtText1
        '
        Me.txtText1.Location = New System.Drawing.Point(95, 4)
        Me.txtText1.Multiline = True
        Me.txtText1.Name = "txtText1"
        Me.txtText1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtText1.Size = New System.Drawing.Size(627, 50)
        Me.txtText1.TabIndex = 27
        '
        'PanelAud1
        '
        Me.PanelAud1.Controls.Add(Me.txtaudio1)
        Me.PanelAud1.Controls.Add(Me.cmbaudio1)
        Me.PanelAud1.Controls.Add(Me.Label16)
        Me.PanelAud1.Location = New System.Drawing.Point(6, 127)
        Me.PanelAud1.Name = "PanelAud1"
        Me.PanelAud1.Size = New System.Drawing.Size(736, 85)
        Me.PanelAud1.TabIndex = 26
        '
        'txtaudio1
        '
        Me.txtaudio1.Location = New System.Drawing.Point(119, 23)
        Me.txtaudio1.Name = "txtaudio1"
        Me.txtaudio1.Size = New System.Drawing.Size(553, 22)
        Me.txtaudio1.TabIndex = 20
        '
        'cmbaudio1
        '
        Me.cmbaudio1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbaudio1.Location = New System.Drawing.Point(678, 19)
        Me.cmbaudio1.Name = "cmbaudio1"
        Me.cmbaudio1.Size = New System.Drawing.Size(51, 27)
        Me.cmbaudio1.TabIndex = 21
        Me.cmbaudio1.Text = "..."
        Me.cmbaudio1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(109, 14)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Audio File Path :"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rdoaudio1)
        Me.Panel5.Controls.Add(Me.rdotextf1)
        Me.Panel5.Controls.Add(Me.rdotext1)
        Me.Panel5.Location = New System.Drawing.Point(120, 98)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(484, 27)
        Me.Panel5.TabIndex = 25
        '
        'rdoaudio1
        '
        Me.rdoaudio1.AutoSize = True
        Me.rdoaudio1.Location = New System.Drawing.Point(3, 5)
        Me.rdoaudio1.Name = "rdoaudio1"
        Me.rdoaudio1.Size = New System.Drawing.Size(85, 18)
        Me.rdoaudio1.TabIndex = 16
        Me.rdoaudio1.Text = "Audio File"
        Me.rdoaudio1.UseVisualStyleBackColor = True
        '
        'rdotextf1
        '
        Me.rdotextf1.AutoSize = True
        Me.rdotextf1.Location = New System.Drawing.Point(108, 5)
        Me.rdotextf1.Name = "rdotextf1"
        Me.rdotextf1.Size = New System.Drawing.Size(181, 18)
        Me.rdotextf1.TabIndex = 17
        Me.rdotextf1.Text = "Text File(Text to Speech)"
        Me.rdotextf1.UseVisualStyleBackColor = True
        '
        'rdotext1
        '
        Me.rdotext1.AutoSize = True
        Me.rdotext1.Location = New System.Drawing.Point(323, 5)
        Me.rdotext1.Name = "rdotext1"
        Me.rdotext1.Size = New System.Drawing.Size(156, 18)
        Me.rdotext1.TabIndex = 18
        Me.rdotext1.Text = "Text(Text to Speech)"
        Me.rdotext1.UseVisualStyleBackColor = True
        '
        'cmbpriority1
        '
        Me.cmbpriority1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority1.FormattingEnabled = True
        Me.cmbpriority1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority1.Location = New System.Drawing.Point(120, 243)
        Me.cmbpriority1.Name = "cmbpriority1"
        Me.cmbpriority1.Size = New System.Drawing.Size(159, 22)
        Me.cmbpriority1.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(56, 248)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 14)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Priority :"
        '
        'cmbchannel1
        '
        Me.cmbchannel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel1.FormattingEnabled = True
        Me.cmbchannel1.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel1.Location = New System.Drawing.Point(120, 215)
        Me.cmbchannel1.Name = "cmbchannel1"
        Me.cmbchannel1.Size = New System.Drawing.Size(159, 22)
        Me.cmbchannel1.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 218)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Channel :"
        '
        'cmdformat
        '
        Me.cmdformat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdformat.Location = New System.Drawing.Point(547, 13)
        Me.cmdformat.Name = "cmdformat"
        Me.cmdformat.Size = New System.Drawing.Size(182, 27)
        Me.cmdformat.TabIndex = 10
        Me.cmdformat.Text = "View Sample Formats ..."
        Me.cmdformat.UseVisualStyleBackColor = True
        '
        'txtmobileno
        '
        Me.txtmobileno.Location = New System.Drawing.Point(119, 74)
        Me.txtmobileno.Name = "txtmobileno"
        Me.txtmobileno.Size = New System.Drawing.Size(553, 22)
        Me.txtmobileno.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 14)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Mobile No :"
        '
        'cmdpath
        '
        Me.cmdpath.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpath.Location = New System.Drawing.Point(678, 42)
        Me.cmdpath.Name = "cmdpath"
        Me.cmdpath.Size = New System.Drawing.Size(51, 27)
        Me.cmdpath.TabIndex = 12
        Me.cmdpath.Text = "..."
        Me.cmdpath.UseVisualStyleBackColor = True
        '
        'txtpath
        '
        Me.txtpath.Location = New System.Drawing.Point(119, 46)
        Me.txtpath.Name = "txtpath"
        Me.txtpath.Size = New System.Drawing.Size(553, 22)
        Me.txtpath.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Path :"
        '
        'cmbformat
        '
        Me.cmbformat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbformat.FormattingEnabled = True
        Me.cmbformat.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbformat.Location = New System.Drawing.Point(119, 16)
        Me.cmbformat.Name = "cmbformat"
        Me.cmbformat.Size = New System.Drawing.Size(422, 22)
        Me.cmbformat.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 14)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Format :"
        '
        'PanelTextF1
        '
        Me.PanelTextF1.Controls.Add(Me.Label17)
        Me.PanelTextF1.Controls.Add(Me.cmbprof1)
        Me.PanelTextF1.Controls.Add(Me.cmdtext1)
        Me.PanelTextF1.Controls.Add(Me.Label11)
        Me.PanelTextF1.Controls.Add(Me.txttextf1)
        Me.PanelTextF1.Location = New System.Drawing.Point(610, 98)
        Me.PanelTextF1.Name = "PanelTextF1"
        Me.PanelTextF1.Size = New System.Drawing.Size(736, 85)
        Me.PanelTextF1.TabIndex = 28
        Me.PanelTextF1.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(51, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 14)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Profile :"
        '
        'cmbprof1
        '
        Me.cmbprof1.FormattingEnabled = True
        Me.cmbprof1.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbprof1.Location = New System.Drawing.Point(112, 47)
        Me.cmbprof1.Name = "cmbprof1"
        Me.cmbprof1.Size = New System.Drawing.Size(159, 22)
        Me.cmbprof1.TabIndex = 25
        '
        'cmdtext1
        '
        Me.cmdtext1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdtext1.Location = New System.Drawing.Point(671, 15)
        Me.cmdtext1.Name = "cmdtext1"
        Me.cmdtext1.Size = New System.Drawing.Size(51, 27)
        Me.cmdtext1.TabIndex = 24
        Me.cmdtext1.Text = "..."
        Me.cmdtext1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 14)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Text File Path :"
        '
        'txttextf1
        '
        Me.txttextf1.Location = New System.Drawing.Point(112, 19)
        Me.txttextf1.Name = "txttextf1"
        Me.txttextf1.Size = New System.Drawing.Size(553, 22)
        Me.txttextf1.TabIndex = 23
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sendtool})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1284, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'sendtool
        '
        Me.sendtool.Image = My.Resources.Resources.Send
        Me.sendtool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sendtool.Name = "sendtool"
        Me.sendtool.Size = New System.Drawing.Size(51, 22)
        Me.sendtool.Text = "Send"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chkschedule
        '
        Me.chkschedule.AutoSize = True
        Me.chkschedule.Location = New System.Drawing.Point(16, 143)
        Me.chkschedule.Name = "chkschedule"
        Me.chkschedule.Size = New System.Drawing.Size(147, 18)
        Me.chkschedule.TabIndex = 4
        Me.chkschedule.Text = "Schedule Voice Call"
        Me.chkschedule.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dtptime)
        Me.Panel1.Controls.Add(Me.dtpdate)
        Me.Panel1.Location = New System.Drawing.Point(164, 140)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(418, 37)
        Me.Panel1.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(227, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 14)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Time :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Date :"
        '
        'dtptime
        '
        Me.dtptime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtptime.Location = New System.Drawing.Point(273, 7)
        Me.dtptime.Name = "dtptime"
        Me.dtptime.ShowUpDown = True
        Me.dtptime.Size = New System.Drawing.Size(126, 22)
        Me.dtptime.TabIndex = 7
        '
        'dtpdate
        '
        Me.dtpdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpdate.Location = New System.Drawing.Point(67, 7)
        Me.dtpdate.Name = "dtpdate"
        Me.dtpdate.Size = New System.Drawing.Size(114, 22)
        Me.dtpdate.TabIndex = 6
        '
        'cmdsend
        '
        Me.cmdsend.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdsend.Location = New System.Drawing.Point(216, 464)
        Me.cmdsend.Name = "cmdsend"
        Me.cmdsend.Size = New System.Drawing.Size(75, 23)
        Me.cmdsend.TabIndex = 18
        Me.cmdsend.Text = "Send"
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Location = New System.Drawing.Point(482, 464)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 51
        Me.cmdclose.Text = "Close"
        '
        'group3
        '
        Me.group3.Controls.Add(Me.Label25)
        Me.group3.Controls.Add(Me.cmbchannel3)
        Me.group3.Controls.Add(Me.Label26)
        Me.group3.Controls.Add(Me.cmbpriority3)
        Me.group3.Controls.Add(Me.Label24)
        Me.group3.Controls.Add(Me.cmbprof3)
        Me.group3.Controls.Add(Me.txtsms3)
        Me.group3.Controls.Add(Me.Label23)
        Me.group3.Controls.Add(Me.cmbto3)
        Me.group3.Controls.Add(Me.Label22)
        Me.group3.Controls.Add(Me.Label21)
        Me.group3.Controls.Add(Me.cmdpath3)
        Me.group3.Controls.Add(Me.txtpath3)
        Me.group3.Location = New System.Drawing.Point(820, 208)
        Me.group3.Name = "group3"
        Me.group3.Size = New System.Drawing.Size(772, 275)
        Me.group3.TabIndex = 53
        Me.group3.TabStop = False
        Me.group3.Text = "Send Voice Call"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(50, 185)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 14)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Channel :"
        '
        'cmbchannel3
        '
        Me.cmbchannel3.FormattingEnabled = True
        Me.cmbchannel3.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel3.Location = New System.Drawing.Point(122, 182)
        Me.cmbchannel3.Name = "cmbchannel3"
        Me.cmbchannel3.Size = New System.Drawing.Size(159, 22)
        Me.cmbchannel3.TabIndex = 50
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(58, 213)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 14)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Priority :"
        '
        'cmbpriority3
        '
        Me.cmbpriority3.FormattingEnabled = True
        Me.cmbpriority3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority3.Location = New System.Drawing.Point(122, 210)
        Me.cmbpriority3.Name = "cmbpriority3"
        Me.cmbpriority3.Size = New System.Drawing.Size(159, 22)
        Me.cmbpriority3.TabIndex = 51
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(63, 157)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 14)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "Profile :"
        '
        'cmbprof3
        '
        Me.cmbprof3.FormattingEnabled = True
        Me.cmbprof3.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbprof3.Location = New System.Drawing.Point(122, 154)
        Me.cmbprof3.Name = "cmbprof3"
        Me.cmbprof3.Size = New System.Drawing.Size(159, 22)
        Me.cmbprof3.TabIndex = 46
        '
        'txtsms3
        '
        Me.txtsms3.Location = New System.Drawing.Point(122, 81)
        Me.txtsms3.Multiline = True
        Me.txtsms3.Name = "txtsms3"
        Me.txtsms3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsms3.Size = New System.Drawing.Size(593, 67)
        Me.txtsms3.TabIndex = 26
        Me.txtsms3.Text = "hi <a>, this is testing message of <c> file."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 86)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 14)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Text To Speech :"
        '
        'cmbto3
        '
        Me.cmbto3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbto3.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbto3.Location = New System.Drawing.Point(122, 52)
        Me.cmbto3.Name = "cmbto3"
        Me.cmbto3.Size = New System.Drawing.Size(69, 23)
        Me.cmbto3.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(87, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 14)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "To :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(48, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 14)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "File Path :"
        '
        'cmdpath3
        '
        Me.cmdpath3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpath3.Location = New System.Drawing.Point(715, 20)
        Me.cmdpath3.Name = "cmdpath3"
        Me.cmdpath3.Size = New System.Drawing.Size(51, 27)
        Me.cmdpath3.TabIndex = 18
        Me.cmdpath3.Text = "..."
        Me.cmdpath3.UseVisualStyleBackColor = True
        '
        'txtpath3
        '
        Me.txtpath3.Location = New System.Drawing.Point(122, 24)
        Me.txtpath3.Name = "txtpath3"
        Me.txtpath3.Size = New System.Drawing.Size(588, 22)
        Me.txtpath3.TabIndex = 17
        '
        'group2
        '
        Me.group2.Controls.Add(Me.cmdcancelsearch)
        Me.group2.Controls.Add(Me.cmdsearch)
        Me.group2.Controls.Add(Me.txtsearch)
        Me.group2.Controls.Add(Me.chkall)
        Me.group2.Controls.Add(Me.Panel3)
        Me.group2.Controls.Add(Me.PanelTextF2)
        Me.group2.Controls.Add(Me.PanelText2)
        Me.group2.Controls.Add(Me.PanelAud2)
        Me.group2.Controls.Add(Me.Panel2)
        Me.group2.Controls.Add(Me.cmbpriority2)
        Me.group2.Controls.Add(Me.Label7)
        Me.group2.Controls.Add(Me.cmbchannel2)
        Me.group2.Controls.Add(Me.Label10)
        Me.group2.Controls.Add(Me.lstGroup)
        Me.group2.Controls.Add(Me.Label9)
        Me.group2.Location = New System.Drawing.Point(16, 493)
        Me.group2.Name = "group2"
        Me.group2.Size = New System.Drawing.Size(772, 275)
        Me.group2.TabIndex = 54
        Me.group2.TabStop = False
        Me.group2.Text = "Send Voice Call"
        '
        'cmdcancelsearch
        '
        Me.cmdcancelsearch.Location = New System.Drawing.Point(280, 82)
        Me.cmdcancelsearch.Name = "cmdcancelsearch"
        Me.cmdcancelsearch.Size = New System.Drawing.Size(95, 23)
        Me.cmdcancelsearch.TabIndex = 63
        Me.cmdcancelsearch.Text = "Cancel Srch"
        Me.cmdcancelsearch.UseVisualStyleBackColor = True
        '
        'cmdsearch
        '
        Me.cmdsearch.Location = New System.Drawing.Point(280, 55)
        Me.cmdsearch.Name = "cmdsearch"
        Me.cmdsearch.Size = New System.Drawing.Size(75, 23)
        Me.cmdsearch.TabIndex = 62
        Me.cmdsearch.Text = "Search"
        Me.cmdsearch.UseVisualStyleBackColor = True
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(280, 30)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(83, 22)
        Me.txtsearch.TabIndex = 51
        '
        'chkall
        '
        Me.chkall.AutoSize = True
        Me.chkall.Location = New System.Drawing.Point(328, 10)
        Me.chkall.Name = "chkall"
        Me.chkall.Size = New System.Drawing.Size(40, 18)
        Me.chkall.TabIndex = 50
        Me.chkall.Text = "All"
        Me.chkall.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkcontact)
        Me.Panel3.Location = New System.Drawing.Point(374, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(363, 93)
        Me.Panel3.TabIndex = 49
        '
        'chkcontact
        '
        Me.chkcontact.CheckOnClick = True
        Me.chkcontact.FormattingEnabled = True
        Me.chkcontact.Location = New System.Drawing.Point(4, 3)
        Me.chkcontact.MultiColumn = True
        Me.chkcontact.Name = "chkcontact"
        Me.chkcontact.Size = New System.Drawing.Size(354, 89)
        Me.chkcontact.TabIndex = 0
        '
        'PanelTextF2
        '
        Me.PanelTextF2.Controls.Add(Me.Label18)
        Me.PanelTextF2.Controls.Add(Me.cmbprof2)
        Me.PanelTextF2.Controls.Add(Me.cmdtext2)
        Me.PanelTextF2.Controls.Add(Me.Label14)
        Me.PanelTextF2.Controls.Add(Me.txttextf2)
        Me.PanelTextF2.Location = New System.Drawing.Point(330, 226)
        Me.PanelTextF2.Name = "PanelTextF2"
        Me.PanelTextF2.Size = New System.Drawing.Size(736, 85)
        Me.PanelTextF2.TabIndex = 43
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(50, 57)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 14)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "Profile :"
        '
        'cmbprof2
        '
        Me.cmbprof2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprof2.FormattingEnabled = True
        Me.cmbprof2.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbprof2.Location = New System.Drawing.Point(112, 54)
        Me.cmbprof2.Name = "cmbprof2"
        Me.cmbprof2.Size = New System.Drawing.Size(159, 22)
        Me.cmbprof2.TabIndex = 46
        '
        'cmdtext2
        '
        Me.cmdtext2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdtext2.Location = New System.Drawing.Point(671, 15)
        Me.cmdtext2.Name = "cmdtext2"
        Me.cmdtext2.Size = New System.Drawing.Size(51, 27)
        Me.cmdtext2.TabIndex = 45
        Me.cmdtext2.Text = "..."
        Me.cmdtext2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 14)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Text File Path :"
        '
        'txttextf2
        '
        Me.txttextf2.Location = New System.Drawing.Point(112, 19)
        Me.txttextf2.Name = "txttextf2"
        Me.txttextf2.Size = New System.Drawing.Size(553, 22)
        Me.txttextf2.TabIndex = 44
        '
        'PanelText2
        '
        Me.PanelText2.Controls.Add(Me.Label20)
        Me.PanelText2.Controls.Add(Me.cmbpro2)
        Me.PanelText2.Controls.Add(Me.Label13)
        Me.PanelText2.Controls.Add(Me.txtText2)
        Me.PanelText2.Location = New System.Drawing.Point(742, 10)
        Me.PanelText2.Name = "PanelText2"
        Me.PanelText2.Size = New System.Drawing.Size(736, 85)
        Me.PanelText2.TabIndex = 40
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(28, 61)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 14)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Profile :"
        '
        'cmbpro2
        '
        Me.cmbpro2.FormattingEnabled = True
        Me.cmbpro2.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbpro2.Location = New System.Drawing.Point(95, 58)
        Me.cmbpro2.Name = "cmbpro2"
        Me.cmbpro2.Size = New System.Drawing.Size(159, 22)
        Me.cmbpro2.TabIndex = 42
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(40, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 14)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Text :"
        '
        'txtText2
        '
        Me.txtText2.Location = New System.Drawing.Point(95, 4)
        Me.txtText2.Multiline = True
        Me.txtText2.Name = "txtText2"
        Me.txtText2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtText2.Size = New System.Drawing.Size(627, 50)
        Me.txtText2.TabIndex = 41
        '
        'PanelAud2
        '
        Me.PanelAud2.Controls.Add(Me.cmdaudio2)
        Me.PanelAud2.Controls.Add(Me.txtaudio2)
        Me.PanelAud2.Controls.Add(Me.Label12)
        Me.PanelAud2.Location = New System.Drawing.Point(7, 134)
        Me.PanelAud2.Name = "PanelAud2"
        Me.PanelAud2.Size = New System.Drawing.Size(736, 85)
        Me.PanelAud2.TabIndex = 37
        '
        'cmdaudio2
        '
        Me.cmdaudio2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaudio2.Location = New System.Drawing.Point(679, 17)
        Me.cmdaudio2.Name = "cmdaudio2"
        Me.cmdaudio2.Size = New System.Drawing.Size(51, 27)
        Me.cmdaudio2.TabIndex = 39
        Me.cmdaudio2.Text = "..."
        Me.cmdaudio2.UseVisualStyleBackColor = True
        '
        'txtaudio2
        '
        Me.txtaudio2.Location = New System.Drawing.Point(120, 21)
        Me.txtaudio2.Name = "txtaudio2"
        Me.txtaudio2.Size = New System.Drawing.Size(553, 22)
        Me.txtaudio2.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 14)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Audio File Path :"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdoaudio2)
        Me.Panel2.Controls.Add(Me.rdotextf2)
        Me.Panel2.Controls.Add(Me.rdotext2)
        Me.Panel2.Location = New System.Drawing.Point(120, 106)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(485, 27)
        Me.Panel2.TabIndex = 33
        '
        'rdoaudio2
        '
        Me.rdoaudio2.AutoSize = True
        Me.rdoaudio2.Location = New System.Drawing.Point(3, 5)
        Me.rdoaudio2.Name = "rdoaudio2"
        Me.rdoaudio2.Size = New System.Drawing.Size(85, 18)
        Me.rdoaudio2.TabIndex = 34
        Me.rdoaudio2.Text = "Audio File"
        Me.rdoaudio2.UseVisualStyleBackColor = True
        '
        'rdotextf2
        '
        Me.rdotextf2.AutoSize = True
        Me.rdotextf2.Location = New System.Drawing.Point(115, 5)
        Me.rdotextf2.Name = "rdotextf2"
        Me.rdotextf2.Size = New System.Drawing.Size(181, 18)
        Me.rdotextf2.TabIndex = 35
        Me.rdotextf2.Text = "Text File(Text to Speech)"
        Me.rdotextf2.UseVisualStyleBackColor = True
        '
        'rdotext2
        '
        Me.rdotext2.AutoSize = True
        Me.rdotext2.Location = New System.Drawing.Point(325, 6)
        Me.rdotext2.Name = "rdotext2"
        Me.rdotext2.Size = New System.Drawing.Size(156, 18)
        Me.rdotext2.TabIndex = 36
        Me.rdotext2.Text = "Text(Text to Speech)"
        Me.rdotext2.UseVisualStyleBackColor = True
        '
        'cmbpriority2
        '
        Me.cmbpriority2.FormattingEnabled = True
        Me.cmbpriority2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority2.Location = New System.Drawing.Point(120, 248)
        Me.cmbpriority2.Name = "cmbpriority2"
        Me.cmbpriority2.Size = New System.Drawing.Size(159, 22)
        Me.cmbpriority2.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(55, 253)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 14)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Priority :"
        '
        'cmbchannel2
        '
        Me.cmbchannel2.FormattingEnabled = True
        Me.cmbchannel2.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel2.Location = New System.Drawing.Point(120, 223)
        Me.cmbchannel2.Name = "cmbchannel2"
        Me.cmbchannel2.Size = New System.Drawing.Size(159, 22)
        Me.cmbchannel2.TabIndex = 47
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(47, 226)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 14)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Channel :"
        '
        'lstGroup
        '
        Me.lstGroup.FormattingEnabled = True
        Me.lstGroup.ItemHeight = 14
        Me.lstGroup.Location = New System.Drawing.Point(78, 15)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstGroup.Size = New System.Drawing.Size(201, 88)
        Me.lstGroup.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 14)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Groups :"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(799, 28)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(122, 116)
        Me.ListBox1.TabIndex = 55
        Me.ListBox1.Visible = False
        '
        'txtpre
        '
        Me.txtpre.Location = New System.Drawing.Point(645, 66)
        Me.txtpre.Name = "txtpre"
        Me.txtpre.Size = New System.Drawing.Size(100, 22)
        Me.txtpre.TabIndex = 61
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(564, 66)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 14)
        Me.Label42.TabIndex = 60
        Me.Label42.Text = "Add Prefix:"
        '
        'frmCompose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1284, 753)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtpre)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.group2)
        Me.Controls.Add(Me.group3)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsend)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkschedule)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.group1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompose"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Compose Voice Calls"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.group1.ResumeLayout(False)
        Me.group1.PerformLayout()
        Me.PanelText1.ResumeLayout(False)
        Me.PanelText1.PerformLayout()
        Me.PanelAud1.ResumeLayout(False)
        Me.PanelAud1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanelTextF1.ResumeLayout(False)
        Me.PanelTextF1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.group3.ResumeLayout(False)
        Me.group3.PerformLayout()
        Me.group2.ResumeLayout(False)
        Me.group2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.PanelTextF2.ResumeLayout(False)
        Me.PanelTextF2.PerformLayout()
        Me.PanelText2.ResumeLayout(False)
        Me.PanelText2.PerformLayout()
        Me.PanelAud2.ResumeLayout(False)
        Me.PanelAud2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents rbmulticolumn As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents rbgroupfile As System.Windows.Forms.RadioButton
    Friend WithEvents rbgroup As System.Windows.Forms.RadioButton
    Friend WithEvents rbsingle As System.Windows.Forms.RadioButton
    Friend WithEvents group1 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelText1 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbpro1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtText1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelAud1 As System.Windows.Forms.Panel
    Friend WithEvents txtaudio1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbaudio1 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rdoaudio1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotextf1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotext1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbpriority1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbchannel1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdformat As System.Windows.Forms.Button
    Friend WithEvents txtmobileno As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdpath As System.Windows.Forms.Button
    Friend WithEvents txtpath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbformat As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelTextF1 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbprof1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdtext1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txttextf1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents sendtool As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkschedule As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtptime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdsend As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents group3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbchannel3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbpriority3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbprof3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtsms3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbto3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmdpath3 As System.Windows.Forms.Button
    Friend WithEvents txtpath3 As System.Windows.Forms.TextBox
    Friend WithEvents group2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdcancelsearch As System.Windows.Forms.Button
    Friend WithEvents cmdsearch As System.Windows.Forms.Button
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents chkall As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkcontact As System.Windows.Forms.CheckedListBox
    Friend WithEvents PanelTextF2 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbprof2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdtext2 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txttextf2 As System.Windows.Forms.TextBox
    Friend WithEvents PanelText2 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbpro2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtText2 As System.Windows.Forms.TextBox
    Friend WithEvents PanelAud2 As System.Windows.Forms.Panel
    Friend WithEvents cmdaudio2 As System.Windows.Forms.Button
    Friend WithEvents txtaudio2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdoaudio2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotextf2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotext2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbpriority2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbchannel2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstGroup As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents txtpre As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
End Class
