<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutUs1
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
        Me.SuspendLayout()
        Me.lblabout = New System.Windows.Forms.Label
        Me.cmdok = New System.Windows.Forms.Button
        Me.lblabout.Location = New System.Drawing.Point(12, 12)
        Me.lblabout.Name = "lblabout"
        Me.lblabout.Size = New System.Drawing.Size(376, 120)
        Me.cmdok.Location = New System.Drawing.Point(310, 140)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Text = "OK"
        Me.Controls.Add(Me.lblabout)
        Me.Controls.Add(Me.cmdok)
        Me.AcceptButton = Me.cmdok
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ClientSize = New System.Drawing.Size(400, 175)
        Me.Name = "frmAboutUs1"
        Me.Text = "About Us"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblabout As System.Windows.Forms.Label
    Friend WithEvents cmdok As System.Windows.Forms.Button
End Class
