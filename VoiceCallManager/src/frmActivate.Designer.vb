<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivate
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblname = New System.Windows.Forms.Label
        Me.lbldays = New System.Windows.Forms.Label
        Me.lblstate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtkey = New System.Windows.Forms.TextBox
        Me.cmdregister = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblname
        '
        Me.lblname.Location = New System.Drawing.Point(12, 15)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(330, 20)
        Me.lblname.Text = ""
        '
        'lbldays
        '
        Me.lbldays.Location = New System.Drawing.Point(12, 40)
        Me.lbldays.Name = "lbldays"
        Me.lbldays.Size = New System.Drawing.Size(330, 20)
        Me.lbldays.Text = ""
        '
        'lblstate
        '
        Me.lblstate.Location = New System.Drawing.Point(12, 65)
        Me.lblstate.Name = "lblstate"
        Me.lblstate.Size = New System.Drawing.Size(330, 20)
        Me.lblstate.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Software Code"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(130, 92)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(210, 20)
        Me.txtcode.Text = ""
        Me.txtcode.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Liberation Key"
        '
        'txtkey
        '
        Me.txtkey.Location = New System.Drawing.Point(130, 122)
        Me.txtkey.Name = "txtkey"
        Me.txtkey.Size = New System.Drawing.Size(210, 20)
        Me.txtkey.Text = ""
        '
        'cmdregister
        '
        Me.cmdregister.Location = New System.Drawing.Point(130, 160)
        Me.cmdregister.Name = "cmdregister"
        Me.cmdregister.Size = New System.Drawing.Size(100, 25)
        Me.cmdregister.Text = "Register"
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(240, 160)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(100, 25)
        Me.cmdclose.Text = "Close"
        '
        'frmActivate
        '
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.lbldays)
        Me.Controls.Add(Me.lblstate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtkey)
        Me.Controls.Add(Me.cmdregister)
        Me.Controls.Add(Me.cmdclose)
        Me.Name = "frmActivate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents lbldays As System.Windows.Forms.Label
    Friend WithEvents lblstate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtkey As System.Windows.Forms.TextBox
    Friend WithEvents cmdregister As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
