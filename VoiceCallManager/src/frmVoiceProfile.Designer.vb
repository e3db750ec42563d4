<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVoiceProfile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.addtool1 = New System.Windows.Forms.ToolStripButton
        Me.savetool1 = New System.Windows.Forms.ToolStripButton
        Me.edittool1 = New System.Windows.Forms.ToolStripButton
        Me.deletetool1 = New System.Windows.Forms.ToolStripButton
        Me.canceltool1 = New System.Windows.Forms.ToolStripButton
        Me.cmbvoice = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbvolume = New System.Windows.Forms.ComboBox
        Me.cmbrate = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkall = New System.Windows.Forms.CheckBox
        Me.lsvvprofile = New System.Windows.Forms.ListView
        Me.txtprofilename = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbformat = New System.Windows.Forms.ComboBox
        Me.cmdclose = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addtool1, Me.savetool1, Me.edittool1, Me.deletetool1, Me.canceltool1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip1.TabIndex = 5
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
        'edittool1
        '
        Me.edittool1.Image = My.Resources.Resources.Document_Edit1
        Me.edittool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.edittool1.Name = "edittool1"
        Me.edittool1.Size = New System.Drawing.Size(45, 22)
        Me.edittool1.Text = "Edit"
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
        'cmbvoice
        '
        Me.cmbvoice.FormattingEnabled = True
        Me.cmbvoice.Location = New System.Drawing.Point(140, 55)
        Me.cmbvoice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbvoice.Name = "cmbvoice"
        Me.cmbvoice.Size = New System.Drawing.Size(198, 22)
        Me.cmbvoice.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(83, 55)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Voice :"
        '
        'cmbvolume
        '
        Me.cmbvolume.FormattingEnabled = True
        Me.cmbvolume.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbvolume.Location = New System.Drawing.Point(140, 105)
        Me.cmbvolume.Name = "cmbvolume"
        Me.cmbvolume.Size = New System.Drawing.Size(121, 22)
        Me.cmbvolume.TabIndex = 3
        '
        'cmbrate
        '
        Me.cmbrate.FormattingEnabled = True
        Me.cmbrate.Items.AddRange(New Object() {"-10", "-9", "-8", "-7", "-6", "-5", "-4", "-3", "-2", "-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbrate.Location = New System.Drawing.Point(140, 80)
        Me.cmbrate.Name = "cmbrate"
        Me.cmbrate.Size = New System.Drawing.Size(121, 22)
        Me.cmbrate.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 14)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Volume :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(87, 83)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Rate :"
        '
        'chkall
        '
        Me.chkall.AutoSize = True
        Me.chkall.BackColor = System.Drawing.Color.Transparent
        Me.chkall.Location = New System.Drawing.Point(20, 167)
        Me.chkall.Name = "chkall"
        Me.chkall.Size = New System.Drawing.Size(15, 14)
        Me.chkall.TabIndex = 13
        Me.chkall.UseVisualStyleBackColor = False
        '
        'lsvvprofile
        '
        Me.lsvvprofile.CheckBoxes = True
        Me.lsvvprofile.FullRowSelect = True
        Me.lsvvprofile.LabelWrap = False
        Me.lsvvprofile.Location = New System.Drawing.Point(13, 162)
        Me.lsvvprofile.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lsvvprofile.Name = "lsvvprofile"
        Me.lsvvprofile.Size = New System.Drawing.Size(800, 428)
        Me.lsvvprofile.TabIndex = 5
        Me.lsvvprofile.UseCompatibleStateImageBehavior = False
        '
        'txtprofilename
        '
        Me.txtprofilename.Location = New System.Drawing.Point(140, 30)
        Me.txtprofilename.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtprofilename.Name = "txtprofilename"
        Me.txtprofilename.Size = New System.Drawing.Size(224, 22)
        Me.txtprofilename.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 33)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 14)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Profile Name :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(72, 134)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 14)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Format :"
        '
        'cmbformat
        '
        Me.cmbformat.FormattingEnabled = True
        Me.cmbformat.Items.AddRange(New Object() {"8kHz 8 Bit Mono", "8kHz 8 Bit Stereo", "8kHz 16 Bit Mono", "8kHz 16 Bit Stereo", "11kHz 8 Bit Mono", "11kHz 8 Bit Stereo", "11kHz 16 Bit Mono", "11kHz 16 Bit Stereo", "12kHz 8 Bit Mono", "12kHz 8 Bit Stereo", "12kHz 16 Bit Mono", "12kHz 16 Bit Stereo", "16kHz 8 Bit Mono", "16kHz 8 Bit Stereo", "16kHz 16 Bit Mono", "16kHz 16 Bit Stereo", "22kHz 8 Bit Mono", "22kHz 8 Bit Stereo", "22kHz 16 Bit Mono", "22kHz 16 Bit Stereo", "24kHz 8 Bit Mono", "24kHz 8 Bit Stereo", "24kHz 16 Bit Mono", "24kHz 16 Bit Stereo", "32kHz 8 Bit Mono", "32kHz 8 Bit Stereo", "32kHz 16 Bit Mono", "32kHz 16 Bit Stereo", "44kHz 8 Bit Mono", "44kHz 8 Bit Stereo", "44kHz 16 Bit Mono", "44kHz 16 Bit Stereo", "48kHz 8 Bit Mono", "48kHz 8 Bit Stereo", "48kHz 16 Bit Mono", "48kHz 16 Bit Stereo"})
        Me.cmbformat.Location = New System.Drawing.Point(140, 131)
        Me.cmbformat.Name = "cmbformat"
        Me.cmbformat.Size = New System.Drawing.Size(224, 22)
        Me.cmbformat.TabIndex = 4
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Location = New System.Drawing.Point(374, 596)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 6
        Me.cmdclose.Text = "Close"
        '
        'frmVoiceProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbformat)
        Me.Controls.Add(Me.txtprofilename)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkall)
        Me.Controls.Add(Me.lsvvprofile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbvolume)
        Me.Controls.Add(Me.cmbrate)
        Me.Controls.Add(Me.cmbvoice)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVoiceProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Voice Profile"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents addtool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents savetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents edittool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents deletetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents canceltool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbvoice As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbvolume As System.Windows.Forms.ComboBox
    Friend WithEvents cmbrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkall As System.Windows.Forms.CheckBox
    Friend WithEvents lsvvprofile As System.Windows.Forms.ListView
    Friend WithEvents txtprofilename As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbformat As System.Windows.Forms.ComboBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
