<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ForwardGroup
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.addtool1 = New System.Windows.Forms.ToolStripButton()
        Me.savetool1 = New System.Windows.Forms.ToolStripButton()
        Me.deletetool1 = New System.Windows.Forms.ToolStripButton()
        Me.canceltool1 = New System.Windows.Forms.ToolStripButton()
        Me.exporttool1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.chkall = New System.Windows.Forms.CheckBox()
        Me.lsvgraudio = New System.Windows.Forms.ListView()
        Me.PanelTextF1 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbprof1 = New System.Windows.Forms.ComboBox()
        Me.cmdtext1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txttextf1 = New System.Windows.Forms.TextBox()
        Me.PanelText1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbpro1 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtText1 = New System.Windows.Forms.TextBox()
        Me.PanelAud1 = New System.Windows.Forms.Panel()
        Me.txtaudio1 = New System.Windows.Forms.TextBox()
        Me.cmdaudio1 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rdoaudio1 = New System.Windows.Forms.RadioButton()
        Me.rdotextf1 = New System.Windows.Forms.RadioButton()
        Me.rdotext1 = New System.Windows.Forms.RadioButton()
        Me.cmbgroup = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbchannel = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbpriority = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelTextF1.SuspendLayout()
        Me.PanelText1.SuspendLayout()
        Me.PanelAud1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addtool1, Me.savetool1, Me.deletetool1, Me.canceltool1, Me.exporttool1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'addtool1
        '
        Me.addtool1.Image = My.Resources.Resources.Document_Add
        Me.addtool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.addtool1.Name = "addtool1"
        Me.addtool1.Size = New System.Drawing.Size(48, 22)
        Me.addtool1.Text = "New"
        '
        'savetool1
        '
        Me.savetool1.Image = My.Resources.Resources.Document_Save
        Me.savetool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.savetool1.Name = "savetool1"
        Me.savetool1.Size = New System.Drawing.Size(51, 22)
        Me.savetool1.Text = "Save"
        '
        'deletetool1
        '
        Me.deletetool1.Image = My.Resources.Resources.Document_Delete
        Me.deletetool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.deletetool1.Name = "deletetool1"
        Me.deletetool1.Size = New System.Drawing.Size(58, 22)
        Me.deletetool1.Text = "Delete"
        '
        'canceltool1
        '
        Me.canceltool1.Image = My.Resources.Resources.Document_Cancel1
        Me.canceltool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.canceltool1.Name = "canceltool1"
        Me.canceltool1.Size = New System.Drawing.Size(59, 22)
        Me.canceltool1.Text = "Cancel"
        '
        'exporttool1
        '
        Me.exporttool1.Image = My.Resources.Resources.Export1
        Me.exporttool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.exporttool1.Name = "exporttool1"
        Me.exporttool1.Size = New System.Drawing.Size(59, 22)
        Me.exporttool1.Text = "Export"
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Location = New System.Drawing.Point(373, 607)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 15
        Me.cmdclose.Text = "Close"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(817, 294)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(122, 116)
        Me.ListBox1.TabIndex = 62
        Me.ListBox1.Visible = False
        '
        'chkall
        '
        Me.chkall.AutoSize = True
        Me.chkall.BackColor = System.Drawing.Color.Transparent
        Me.chkall.Location = New System.Drawing.Point(18, 232)
        Me.chkall.Name = "chkall"
        Me.chkall.Size = New System.Drawing.Size(15, 14)
        Me.chkall.TabIndex = 14
        Me.chkall.UseVisualStyleBackColor = False
        '
        'lsvgraudio
        '
        Me.lsvgraudio.CheckBoxes = True
        Me.lsvgraudio.FullRowSelect = True
        Me.lsvgraudio.LabelWrap = False
        Me.lsvgraudio.Location = New System.Drawing.Point(10, 227)
        Me.lsvgraudio.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lsvgraudio.Name = "lsvgraudio"
        Me.lsvgraudio.Size = New System.Drawing.Size(800, 377)
        Me.lsvgraudio.TabIndex = 13
        Me.lsvgraudio.UseCompatibleStateImageBehavior = False
        '
        'PanelTextF1
        '
        Me.PanelTextF1.Controls.Add(Me.Label17)
        Me.PanelTextF1.Controls.Add(Me.cmbprof1)
        Me.PanelTextF1.Controls.Add(Me.cmdtext1)
        Me.PanelTextF1.Controls.Add(Me.Label11)
        Me.PanelTextF1.Controls.Add(Me.txttextf1)
        Me.PanelTextF1.Location = New System.Drawing.Point(856, 43)
        Me.PanelTextF1.Name = "PanelTextF1"
        Me.PanelTextF1.Size = New System.Drawing.Size(736, 85)
        Me.PanelTextF1.TabIndex = 58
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
        Me.cmbprof1.TabIndex = 8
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
        Me.txttextf1.TabIndex = 7
        '
        'PanelText1
        '
        Me.PanelText1.Controls.Add(Me.Label15)
        Me.PanelText1.Controls.Add(Me.cmbpro1)
        Me.PanelText1.Controls.Add(Me.Label19)
        Me.PanelText1.Controls.Add(Me.txtText1)
        Me.PanelText1.Location = New System.Drawing.Point(654, 203)
        Me.PanelText1.Name = "PanelText1"
        Me.PanelText1.Size = New System.Drawing.Size(736, 85)
        Me.PanelText1.TabIndex = 59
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
        Me.cmbpro1.TabIndex = 10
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
        Me.txtText1.TabIndex = 9
        '
        'PanelAud1
        '
        Me.PanelAud1.Controls.Add(Me.txtaudio1)
        Me.PanelAud1.Controls.Add(Me.cmdaudio1)
        Me.PanelAud1.Controls.Add(Me.Label16)
        Me.PanelAud1.Location = New System.Drawing.Point(114, 82)
        Me.PanelAud1.Name = "PanelAud1"
        Me.PanelAud1.Size = New System.Drawing.Size(736, 92)
        Me.PanelAud1.TabIndex = 57
        '
        'txtaudio1
        '
        Me.txtaudio1.Location = New System.Drawing.Point(119, 23)
        Me.txtaudio1.Name = "txtaudio1"
        Me.txtaudio1.Size = New System.Drawing.Size(553, 22)
        Me.txtaudio1.TabIndex = 5
        '
        'cmdaudio1
        '
        Me.cmdaudio1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaudio1.Location = New System.Drawing.Point(678, 19)
        Me.cmdaudio1.Name = "cmdaudio1"
        Me.cmdaudio1.Size = New System.Drawing.Size(51, 27)
        Me.cmdaudio1.TabIndex = 6
        Me.cmdaudio1.Text = "..."
        Me.cmdaudio1.UseVisualStyleBackColor = True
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
        Me.Panel5.Location = New System.Drawing.Point(114, 53)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(484, 27)
        Me.Panel5.TabIndex = 1
        '
        'rdoaudio1
        '
        Me.rdoaudio1.AutoSize = True
        Me.rdoaudio1.Location = New System.Drawing.Point(3, 5)
        Me.rdoaudio1.Name = "rdoaudio1"
        Me.rdoaudio1.Size = New System.Drawing.Size(85, 18)
        Me.rdoaudio1.TabIndex = 2
        Me.rdoaudio1.Text = "Audio File"
        Me.rdoaudio1.UseVisualStyleBackColor = True
        '
        'rdotextf1
        '
        Me.rdotextf1.AutoSize = True
        Me.rdotextf1.Location = New System.Drawing.Point(108, 5)
        Me.rdotextf1.Name = "rdotextf1"
        Me.rdotextf1.Size = New System.Drawing.Size(181, 18)
        Me.rdotextf1.TabIndex = 3
        Me.rdotextf1.Text = "Text File(Text to Speech)"
        Me.rdotextf1.UseVisualStyleBackColor = True
        '
        'rdotext1
        '
        Me.rdotext1.AutoSize = True
        Me.rdotext1.Location = New System.Drawing.Point(323, 5)
        Me.rdotext1.Name = "rdotext1"
        Me.rdotext1.Size = New System.Drawing.Size(156, 18)
        Me.rdotext1.TabIndex = 4
        Me.rdotext1.Text = "Text(Text to Speech)"
        Me.rdotext1.UseVisualStyleBackColor = True
        '
        'cmbgroup
        '
        Me.cmbgroup.FormattingEnabled = True
        Me.cmbgroup.Location = New System.Drawing.Point(114, 28)
        Me.cmbgroup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(224, 22)
        Me.cmbgroup.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 14)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Group :"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 14)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Channel :"
        '
        'cmbchannel
        '
        Me.cmbchannel.FormattingEnabled = True
        Me.cmbchannel.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel.Location = New System.Drawing.Point(114, 176)
        Me.cmbchannel.Name = "cmbchannel"
        Me.cmbchannel.Size = New System.Drawing.Size(159, 22)
        Me.cmbchannel.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(51, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 14)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Priority :"
        '
        'cmbpriority
        '
        Me.cmbpriority.FormattingEnabled = True
        Me.cmbpriority.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority.Location = New System.Drawing.Point(114, 201)
        Me.cmbpriority.Name = "cmbpriority"
        Me.cmbpriority.Size = New System.Drawing.Size(159, 22)
        Me.cmbpriority.TabIndex = 12
        '
        'ForwardGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbchannel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbpriority)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.chkall)
        Me.Controls.Add(Me.PanelTextF1)
        Me.Controls.Add(Me.lsvgraudio)
        Me.Controls.Add(Me.PanelText1)
        Me.Controls.Add(Me.PanelAud1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ForwardGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Forward - Group Audio File"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelTextF1.ResumeLayout(False)
        Me.PanelTextF1.PerformLayout()
        Me.PanelText1.ResumeLayout(False)
        Me.PanelText1.PerformLayout()
        Me.PanelAud1.ResumeLayout(False)
        Me.PanelAud1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents addtool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents savetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents deletetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents canceltool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents exporttool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents chkall As System.Windows.Forms.CheckBox
    Friend WithEvents lsvgraudio As System.Windows.Forms.ListView
    Friend WithEvents PanelTextF1 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbprof1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdtext1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txttextf1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelText1 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbpro1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtText1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelAud1 As System.Windows.Forms.Panel
    Friend WithEvents txtaudio1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdaudio1 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rdoaudio1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotextf1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotext1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbchannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbpriority As System.Windows.Forms.ComboBox
End Class
