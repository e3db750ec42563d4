<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroup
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
        Me.lsvgroup = New System.Windows.Forms.ListView
        Me.lsvcontact = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtgroup = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.addtool = New System.Windows.Forms.ToolStripButton
        Me.savetool = New System.Windows.Forms.ToolStripButton
        Me.edittool = New System.Windows.Forms.ToolStripButton
        Me.deletetool = New System.Windows.Forms.ToolStripButton
        Me.canceltool = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.addtool1 = New System.Windows.Forms.ToolStripButton
        Me.savetool1 = New System.Windows.Forms.ToolStripButton
        Me.deletetool1 = New System.Windows.Forms.ToolStripButton
        Me.canceltool1 = New System.Windows.Forms.ToolStripButton
        Me.cmdimport = New System.Windows.Forms.Button
        Me.cmdexport = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.cmdclose = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvgroup
        '
        Me.lsvgroup.FullRowSelect = True
        Me.lsvgroup.Location = New System.Drawing.Point(13, 69)
        Me.lsvgroup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lsvgroup.Name = "lsvgroup"
        Me.lsvgroup.Size = New System.Drawing.Size(800, 216)
        Me.lsvgroup.TabIndex = 1
        Me.lsvgroup.UseCompatibleStateImageBehavior = False
        '
        'lsvcontact
        '
        Me.lsvcontact.Location = New System.Drawing.Point(13, 316)
        Me.lsvcontact.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lsvcontact.Name = "lsvcontact"
        Me.lsvcontact.Size = New System.Drawing.Size(673, 258)
        Me.lsvcontact.TabIndex = 2
        Me.lsvcontact.UseCompatibleStateImageBehavior = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 288)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 27)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Contacts"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtgroup
        '
        Me.txtgroup.Location = New System.Drawing.Point(111, 41)
        Me.txtgroup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtgroup.Name = "txtgroup"
        Me.txtgroup.Size = New System.Drawing.Size(277, 22)
        Me.txtgroup.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 14)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Group Name :"
        '
        'addtool
        '
        Me.addtool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.addtool.Name = "addtool"
        Me.addtool.Size = New System.Drawing.Size(48, 22)
        Me.addtool.Text = "New"
        '
        'savetool
        '
        Me.savetool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.savetool.Name = "savetool"
        Me.savetool.Size = New System.Drawing.Size(51, 22)
        Me.savetool.Text = "Save"
        '
        'edittool
        '
        Me.edittool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.edittool.Name = "edittool"
        Me.edittool.Size = New System.Drawing.Size(45, 22)
        Me.edittool.Text = "Edit"
        Me.edittool.Visible = False
        '
        'deletetool
        '
        Me.deletetool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.deletetool.Name = "deletetool"
        Me.deletetool.Size = New System.Drawing.Size(58, 22)
        Me.deletetool.Text = "Delete"
        '
        'canceltool
        '
        Me.canceltool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.canceltool.Name = "canceltool"
        Me.canceltool.Size = New System.Drawing.Size(59, 22)
        Me.canceltool.Text = "Cancel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addtool1, Me.savetool1, Me.deletetool1, Me.canceltool1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip1.TabIndex = 16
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
        'cmdimport
        '
        Me.cmdimport.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdimport.Location = New System.Drawing.Point(735, 393)
        Me.cmdimport.Name = "cmdimport"
        Me.cmdimport.Size = New System.Drawing.Size(75, 23)
        Me.cmdimport.TabIndex = 3
        Me.cmdimport.Text = "Import"
        '
        'cmdexport
        '
        Me.cmdexport.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdexport.Location = New System.Drawing.Point(735, 471)
        Me.cmdexport.Name = "cmdexport"
        Me.cmdexport.Size = New System.Drawing.Size(75, 23)
        Me.cmdexport.TabIndex = 4
        Me.cmdexport.Text = "Export"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Location = New System.Drawing.Point(390, 577)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 5
        Me.cmdclose.Text = "Close"
        '
        'frmGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 748)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdexport)
        Me.Controls.Add(Me.cmdimport)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtgroup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lsvcontact)
        Me.Controls.Add(Me.lsvgroup)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Groups"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsvgroup As System.Windows.Forms.ListView
    Friend WithEvents lsvcontact As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents addtool As System.Windows.Forms.ToolStripButton
    Friend WithEvents savetool As System.Windows.Forms.ToolStripButton
    Friend WithEvents edittool As System.Windows.Forms.ToolStripButton
    Friend WithEvents deletetool As System.Windows.Forms.ToolStripButton
    Friend WithEvents canceltool As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtgroup As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents addtool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents savetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents deletetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents canceltool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdimport As System.Windows.Forms.Button
    Friend WithEvents cmdexport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
