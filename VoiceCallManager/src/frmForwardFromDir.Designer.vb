<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForwardFromDir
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
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbprofile = New System.Windows.Forms.ComboBox
        Me.cmdclose = New System.Windows.Forms.Button
        Me.cmdstop = New System.Windows.Forms.Button
        Me.cmdstart = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdselect = New System.Windows.Forms.Button
        Me.txtpath = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.cmdselect1 = New System.Windows.Forms.Button
        Me.txtaudio = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(144, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 14)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Profile :"
        '
        'cmbprofile
        '
        Me.cmbprofile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprofile.FormattingEnabled = True
        Me.cmbprofile.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbprofile.Location = New System.Drawing.Point(206, 85)
        Me.cmbprofile.Name = "cmbprofile"
        Me.cmbprofile.Size = New System.Drawing.Size(159, 22)
        Me.cmbprofile.TabIndex = 4
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(684, 130)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 8
        Me.cmdclose.Text = "Close"
        Me.cmdclose.UseVisualStyleBackColor = True
        '
        'cmdstop
        '
        Me.cmdstop.Location = New System.Drawing.Point(481, 130)
        Me.cmdstop.Name = "cmdstop"
        Me.cmdstop.Size = New System.Drawing.Size(114, 24)
        Me.cmdstop.TabIndex = 7
        Me.cmdstop.Text = "Stop"
        Me.cmdstop.UseVisualStyleBackColor = True
        '
        'cmdstart
        '
        Me.cmdstart.Location = New System.Drawing.Point(278, 129)
        Me.cmdstart.Name = "cmdstart"
        Me.cmdstart.Size = New System.Drawing.Size(114, 24)
        Me.cmdstart.TabIndex = 6
        Me.cmdstart.Text = "Start"
        Me.cmdstart.UseVisualStyleBackColor = True
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(114, 130)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(75, 23)
        Me.cmdsave.TabIndex = 5
        Me.cmdsave.Text = "Save"
        Me.cmdsave.UseVisualStyleBackColor = True
        '
        'cmdselect
        '
        Me.cmdselect.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdselect.Location = New System.Drawing.Point(765, 27)
        Me.cmdselect.Name = "cmdselect"
        Me.cmdselect.Size = New System.Drawing.Size(36, 27)
        Me.cmdselect.TabIndex = 1
        Me.cmdselect.Text = "..."
        Me.cmdselect.UseVisualStyleBackColor = True
        '
        'txtpath
        '
        Me.txtpath.Location = New System.Drawing.Point(206, 31)
        Me.txtpath.Name = "txtpath"
        Me.txtpath.Size = New System.Drawing.Size(553, 22)
        Me.txtpath.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(111, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 14)
        Me.Label11.TabIndex = 98
        Me.Label11.Text = "Folder Path :"
        '
        'cmdselect1
        '
        Me.cmdselect1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdselect1.Location = New System.Drawing.Point(765, 54)
        Me.cmdselect1.Name = "cmdselect1"
        Me.cmdselect1.Size = New System.Drawing.Size(36, 27)
        Me.cmdselect1.TabIndex = 3
        Me.cmdselect1.Text = "..."
        Me.cmdselect1.UseVisualStyleBackColor = True
        '
        'txtaudio
        '
        Me.txtaudio.Location = New System.Drawing.Point(206, 58)
        Me.txtaudio.Name = "txtaudio"
        Me.txtaudio.Size = New System.Drawing.Size(553, 22)
        Me.txtaudio.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 14)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Audio File Folder Path :"
        '
        'frmForwardFromDir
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
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmForwardFromDir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Forwarder From Directory"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbprofile As System.Windows.Forms.ComboBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdstop As System.Windows.Forms.Button
    Friend WithEvents cmdstart As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdselect As System.Windows.Forms.Button
    Friend WithEvents txtpath As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdselect1 As System.Windows.Forms.Button
    Friend WithEvents txtaudio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
