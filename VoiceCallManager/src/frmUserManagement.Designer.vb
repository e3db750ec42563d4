<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserManagement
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
        Me.dgvusers = New System.Windows.Forms.DataGridView
        Me.colname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colpass = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colvalidity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colcredit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colactive = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colpriority = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colprofile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgvusers
        '
        Me.dgvusers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colname, Me.colpass, Me.colvalidity, Me.colcredit, Me.colactive, Me.colpriority, Me.colprofile})
        Me.dgvusers.Location = New System.Drawing.Point(13, 13)
        Me.dgvusers.Name = "dgvusers"
        Me.dgvusers.Size = New System.Drawing.Size(800, 400)
        '
        'colname
        '
        Me.colname.HeaderText = "User Name"
        Me.colname.Name = "colname"
        Me.colname.Width = 120
        '
        'colpass
        '
        Me.colpass.HeaderText = "Password"
        Me.colpass.Name = "colpass"
        Me.colpass.Width = 110
        '
        'colvalidity
        '
        Me.colvalidity.HeaderText = "Validity (date)"
        Me.colvalidity.Name = "colvalidity"
        Me.colvalidity.Width = 120
        '
        'colcredit
        '
        Me.colcredit.HeaderText = "Credit"
        Me.colcredit.Name = "colcredit"
        Me.colcredit.Width = 70
        '
        'colactive
        '
        Me.colactive.HeaderText = "Active"
        Me.colactive.Name = "colactive"
        Me.colactive.Width = 60
        '
        'colpriority
        '
        Me.colpriority.HeaderText = "Priority"
        Me.colpriority.Name = "colpriority"
        Me.colpriority.Width = 70
        '
        'colprofile
        '
        Me.colprofile.HeaderText = "Voice Profile"
        Me.colprofile.Name = "colprofile"
        Me.colprofile.Width = 130
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(13, 425)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(85, 25)
        Me.cmdsave.Text = "Save"
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(113, 425)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(85, 25)
        Me.cmdclose.Text = "Close"
        '
        'frmUserManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 748)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.dgvusers)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmUserManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "User Management"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvusers As System.Windows.Forms.DataGridView
    Friend WithEvents colname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colvalidity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colactive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colpriority As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colprofile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
