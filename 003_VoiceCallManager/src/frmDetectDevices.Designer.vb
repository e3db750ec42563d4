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
        Me.SuspendLayout()
        Me.cmdnext = New System.Windows.Forms.Button
        Me.cmdnext.Location = New System.Drawing.Point(12, 12)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Text = "Next"
        Me.Controls.Add(Me.cmdnext)
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Name = "frmDetectDevices"
        Me.Text = "Detect Devices"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents cmdnext As System.Windows.Forms.Button
End Class
