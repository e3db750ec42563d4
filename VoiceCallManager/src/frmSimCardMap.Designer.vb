<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimCardMap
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
        Me.dgvmap = New System.Windows.Forms.DataGridView
        Me.colimsi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colmobile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgvmap
        '
        Me.dgvmap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colimsi, Me.colmobile})
        Me.dgvmap.Location = New System.Drawing.Point(13, 13)
        Me.dgvmap.Name = "dgvmap"
        Me.dgvmap.Size = New System.Drawing.Size(560, 400)
        '
        'colimsi
        '
        Me.colimsi.HeaderText = "SIM (AT+CIMI)"
        Me.colimsi.Name = "colimsi"
        Me.colimsi.Width = 260
        '
        'colmobile
        '
        Me.colmobile.HeaderText = "Mobile No"
        Me.colmobile.Name = "colmobile"
        Me.colmobile.Width = 200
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
        'frmSimCardMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 748)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.dgvmap)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmSimCardMap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Map SIM Number"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvmap As System.Windows.Forms.DataGridView
    Friend WithEvents colimsi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colmobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
