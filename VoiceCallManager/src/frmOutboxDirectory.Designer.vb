<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutboxDirectory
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
        Me.txtpath = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbpriority = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbchannel = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdstop = New System.Windows.Forms.Button
        Me.cmdstart = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.cmdselect = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbprofile = New System.Windows.Forms.ComboBox
        Me.cmdselect1 = New System.Windows.Forms.Button
        Me.txtaudio = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtpath
        '
        Me.txtpath.Location = New System.Drawing.Point(230, 28)
        Me.txtpath.Name = "txtpath"
        Me.txtpath.Size = New System.Drawing.Size(553, 22)
        Me.txtpath.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(138, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 14)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Folder Path :"
        '
        'cmbpriority
        '
        Me.cmbpriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority.FormattingEnabled = True
        Me.cmbpriority.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority.Location = New System.Drawing.Point(230, 113)
        Me.cmbpriority.Name = "cmbpriority"
        Me.cmbpriority.Size = New System.Drawing.Size(159, 22)
        Me.cmbpriority.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(166, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 14)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Priority :"
        '
        'cmbchannel
        '
        Me.cmbchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel.FormattingEnabled = True
        Me.cmbchannel.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel.Location = New System.Drawing.Point(230, 85)
        Me.cmbchannel.Name = "cmbchannel"
        Me.cmbchannel.Size = New System.Drawing.Size(159, 22)
        Me.cmbchannel.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(158, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Channel :"
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(99, 181)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(75, 23)
        Me.cmdsave.TabIndex = 7
        Me.cmdsave.Text = "Save"
        Me.cmdsave.UseVisualStyleBackColor = True
        '
        'cmdstop
        '
        Me.cmdstop.Location = New System.Drawing.Point(466, 181)
        Me.cmdstop.Name = "cmdstop"
        Me.cmdstop.Size = New System.Drawing.Size(114, 24)
        Me.cmdstop.TabIndex = 9
        Me.cmdstop.Text = "Stop"
        Me.cmdstop.UseVisualStyleBackColor = True
        '
        'cmdstart
        '
        Me.cmdstart.Location = New System.Drawing.Point(263, 180)
        Me.cmdstart.Name = "cmdstart"
        Me.cmdstart.Size = New System.Drawing.Size(114, 24)
        Me.cmdstart.TabIndex = 8
        Me.cmdstart.Text = "Start"
        Me.cmdstart.UseVisualStyleBackColor = True
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(673, 181)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 10
        Me.cmdclose.Text = "Close"
        Me.cmdclose.UseVisualStyleBackColor = True
        '
        'cmdselect
        '
        Me.cmdselect.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdselect.Location = New System.Drawing.Point(789, 24)
        Me.cmdselect.Name = "cmdselect"
        Me.cmdselect.Size = New System.Drawing.Size(36, 27)
        Me.cmdselect.TabIndex = 1
        Me.cmdselect.Text = "..."
        Me.cmdselect.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(171, 145)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 14)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Profile :"
        '
        'cmbprofile
        '
        Me.cmbprofile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprofile.FormattingEnabled = True
        Me.cmbprofile.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbprofile.Location = New System.Drawing.Point(230, 142)
        Me.cmbprofile.Name = "cmbprofile"
        Me.cmbprofile.Size = New System.Drawing.Size(159, 22)
        Me.cmbprofile.TabIndex = 6
        '
        'cmdselect1
        '
        Me.cmdselect1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdselect1.Location = New System.Drawing.Point(789, 53)
        Me.cmdselect1.Name = "cmdselect1"
        Me.cmdselect1.Size = New System.Drawing.Size(36, 27)
        Me.cmdselect1.TabIndex = 3
        Me.cmdselect1.Text = "..."
        Me.cmdselect1.UseVisualStyleBackColor = True
        '
        'txtaudio
        '
        Me.txtaudio.Location = New System.Drawing.Point(230, 57)
        Me.txtaudio.Name = "txtaudio"
        Me.txtaudio.Size = New System.Drawing.Size(553, 22)
        Me.txtaudio.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(74, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 14)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Audio File Folder Path :"
        '
        'frmOutboxDirectory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdselect1)
        Me.Controls.Add(Me.txtaudio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.cmbprofile)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdstop)
        Me.Controls.Add(Me.cmdstart)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmdselect)
        Me.Controls.Add(Me.txtpath)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbpriority)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbchannel)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOutboxDirectory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Outbox From Directory"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtpath As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbpriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbchannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdstop As System.Windows.Forms.Button
    Friend WithEvents cmdstart As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdselect As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbprofile As System.Windows.Forms.ComboBox
    Friend WithEvents cmdselect1 As System.Windows.Forms.Button
    Friend WithEvents txtaudio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
