<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetectDevices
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
        Me.dgvports = New System.Windows.Forms.DataGridView
        Me.colport = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colchannel = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.coldevice = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colinout = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colsound = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdsearch = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdnext = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgvports
        '
        Me.dgvports.AllowUserToAddRows = False
        Me.dgvports.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colport, Me.colchannel, Me.coldevice, Me.colinout, Me.colsound})
        Me.dgvports.Location = New System.Drawing.Point(13, 13)
        Me.dgvports.Name = "dgvports"
        Me.dgvports.Size = New System.Drawing.Size(800, 400)
        '
        'colport
        '
        Me.colport.HeaderText = "Port"
        Me.colport.Name = "colport"
        Me.colport.Width = 160
        Me.colport.ReadOnly = True
        '
        'colchannel
        '
        Me.colchannel.Items.AddRange(New Object() {"", "Channel1", "Channel2", "Channel3", "Channel4", "Channel5", "Channel6", "Channel7", "Channel8", "Channel9", "Channel10"})
        Me.colchannel.HeaderText = "Channel"
        Me.colchannel.Name = "colchannel"
        Me.colchannel.Width = 120
        '
        'coldevice
        '
        Me.coldevice.Items.AddRange(New Object() {"Nokia GSM", "Nokia Bluetooth Modem", "VISIONTEK 3G", "VISIONTEK GSM", "BSNL 3G"})
        Me.coldevice.HeaderText = "Device Type"
        Me.coldevice.Name = "coldevice"
        Me.coldevice.Width = 200
        '
        'colinout
        '
        Me.colinout.Items.AddRange(New Object() {"InComing", "OutGoing"})
        Me.colinout.HeaderText = "In / Out"
        Me.colinout.Name = "colinout"
        Me.colinout.Width = 120
        '
        'colsound
        '
        Me.colsound.HeaderText = "Sound Card"
        Me.colsound.Name = "colsound"
        Me.colsound.Width = 160
        '
        'cmdsearch
        '
        Me.cmdsearch.Location = New System.Drawing.Point(13, 425)
        Me.cmdsearch.Name = "cmdsearch"
        Me.cmdsearch.Size = New System.Drawing.Size(85, 25)
        Me.cmdsearch.Text = "Search"
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(113, 425)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(85, 25)
        Me.cmdsave.Text = "Save"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(213, 425)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(85, 25)
        Me.cmdnext.Text = "Next"
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(313, 425)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(85, 25)
        Me.cmdclose.Text = "Close"
        '
        'frmDetectDevices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 748)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmdsearch)
        Me.Controls.Add(Me.dgvports)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmDetectDevices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Detect Devices"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvports As System.Windows.Forms.DataGridView
    Friend WithEvents colport As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colchannel As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents coldevice As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colinout As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colsound As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdsearch As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
