<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog2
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdok = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 20)
        Me.Label1.Text = "Remove the licence of this program from this machine?"
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(130, 50)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(100, 25)
        Me.cmdok.Text = "UnRegister"
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(240, 50)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(100, 25)
        Me.cmdclose.Text = "Close"
        '
        'Dialog2
        '
        Me.ClientSize = New System.Drawing.Size(360, 90)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.cmdclose)
        Me.Name = "Dialog2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UnRegister"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
