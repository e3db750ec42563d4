<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Me.txtdelay = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdclose = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.txtfile = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbtype = New System.Windows.Forms.ComboBox
        Me.cmdaudio = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtmax = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtindelayd = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtdtmfinv = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.txtdtmfthr = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.chkdtmf = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'txtdelay
        '
        Me.txtdelay.Location = New System.Drawing.Point(148, 45)
        Me.txtdelay.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdelay.Name = "txtdelay"
        Me.txtdelay.Size = New System.Drawing.Size(121, 22)
        Me.txtdelay.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 48)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 14)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Dialing Delay :"
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(518, 314)
        Me.cmdclose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(100, 25)
        Me.cmdclose.TabIndex = 2
        Me.cmdclose.Text = "Close"
        Me.cmdclose.UseVisualStyleBackColor = False
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(232, 314)
        Me.cmdsave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(100, 25)
        Me.cmdsave.TabIndex = 1
        Me.cmdsave.Text = "Save"
        Me.cmdsave.UseVisualStyleBackColor = False
        '
        'txtfile
        '
        Me.txtfile.Location = New System.Drawing.Point(148, 73)
        Me.txtfile.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfile.Name = "txtfile"
        Me.txtfile.Size = New System.Drawing.Size(511, 22)
        Me.txtfile.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 76)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 14)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Play Default File :"
        '
        'cmbtype
        '
        Me.cmbtype.FormattingEnabled = True
        Me.cmbtype.Items.AddRange(New Object() {"Before", "After"})
        Me.cmbtype.Location = New System.Drawing.Point(148, 102)
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(121, 22)
        Me.cmbtype.TabIndex = 20
        '
        'cmdaudio
        '
        Me.cmdaudio.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaudio.Location = New System.Drawing.Point(666, 69)
        Me.cmdaudio.Name = "cmdaudio"
        Me.cmdaudio.Size = New System.Drawing.Size(51, 27)
        Me.cmdaudio.TabIndex = 22
        Me.cmdaudio.Text = "..."
        Me.cmdaudio.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 105)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Play :"
        '
        'txtmax
        '
        Me.txtmax.Location = New System.Drawing.Point(148, 130)
        Me.txtmax.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmax.Name = "txtmax"
        Me.txtmax.Size = New System.Drawing.Size(121, 22)
        Me.txtmax.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 133)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 14)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Max. Play Time :"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtindelayd
        '
        Me.txtindelayd.Location = New System.Drawing.Point(148, 159)
        Me.txtindelayd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtindelayd.Name = "txtindelayd"
        Me.txtindelayd.Size = New System.Drawing.Size(121, 22)
        Me.txtindelayd.TabIndex = 44
        Me.txtindelayd.Text = " "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 162)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 14)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Incomming wait :"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(276, 267)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(86, 14)
        Me.Label69.TabIndex = 55
        Me.Label69.Text = "Milli Seconds"
        '
        'txtdtmfinv
        '
        Me.txtdtmfinv.Location = New System.Drawing.Point(148, 264)
        Me.txtdtmfinv.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdtmfinv.Name = "txtdtmfinv"
        Me.txtdtmfinv.Size = New System.Drawing.Size(121, 22)
        Me.txtdtmfinv.TabIndex = 53
        Me.txtdtmfinv.Text = " "
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(23, 255)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(118, 30)
        Me.Label68.TabIndex = 54
        Me.Label68.Text = "Interval between 2 DTMF Tone:"
        '
        'txtdtmfthr
        '
        Me.txtdtmfthr.Location = New System.Drawing.Point(148, 231)
        Me.txtdtmfthr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdtmfthr.Name = "txtdtmfthr"
        Me.txtdtmfthr.Size = New System.Drawing.Size(121, 22)
        Me.txtdtmfthr.TabIndex = 51
        Me.txtdtmfthr.Text = " "
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(61, 223)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(79, 30)
        Me.Label67.TabIndex = 52
        Me.Label67.Text = "DTMF Tone Thresold:"
        '
        'chkdtmf
        '
        Me.chkdtmf.AutoSize = True
        Me.chkdtmf.Location = New System.Drawing.Point(148, 196)
        Me.chkdtmf.Name = "chkdtmf"
        Me.chkdtmf.Size = New System.Drawing.Size(106, 18)
        Me.chkdtmf.TabIndex = 45
        Me.chkdtmf.Text = "Enable DTMF"
        Me.chkdtmf.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkdtmf)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.txtdtmfinv)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.txtdtmfthr)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.txtindelayd)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtmax)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdaudio)
        Me.Controls.Add(Me.cmbtype)
        Me.Controls.Add(Me.txtfile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.txtdelay)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Settings"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdelay As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents txtfile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents cmdaudio As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmax As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtindelayd As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfinv As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfthr As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents chkdtmf As System.Windows.Forms.CheckBox
End Class
