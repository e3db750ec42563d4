''' <summary>
''' The HTTP API's users (UserManagement), which MyHandler checks: name, password, validity date, credit, active,
''' default priority and default voice profile. Rows are added, edited and deleted in the grid; Save stores them.
''' </summary>
Public Class frmUserManagement

    ''' <summary>
    ''' The voiceprofile value is turned into a string so that a null shows as an empty cell.
    ''' </summary>
    Private Sub frmUserManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        com = New OleDbCommand("select * from UserManagement order by username", con)
        dr = com.ExecuteReader
        While dr.Read
            dgvusers.Rows.Add(dr("username"), dr("upassword"), dr("validity"), dr("credit"), dr("checkactive"), dr("priority"), dr("voiceprofile").ToString)
        End While
        dr.Close()
    End Sub

    Private Sub frmUserManagement_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        For Each row As DataGridViewRow In dgvusers.Rows
            ' Every row is checked before anything is deleted, so one bad row leaves the table
            ' unchanged. For example, a credit of "abc" fails IsNumeric and ends the save at the
            ' message. Or does not short-circuit, so all four tests run on each row.
            If Not row.IsNewRow AndAlso (row.Cells(0).Value = "" Or row.Cells(1).Value = "" Or Not IsDate(row.Cells(2).Value) Or Not IsNumeric(row.Cells(3).Value)) Then
                MsgBox("Each user needs a name, a password, a validity date and a credit.", , "User")
                Exit Sub
            End If
        Next
        ' Deletion comes only after the checks pass. The table is then rebuilt from the grid in
        ' grid order.
        com = New OleDbCommand("delete from UserManagement", con)
        com.ExecuteNonQuery()
        For Each row As DataGridViewRow In dgvusers.Rows
            If Not row.IsNewRow Then
                ' Values bind by position, so the parameter order must match the table's column
                ' order. The seventh column always receives a single space.
                com = New OleDbCommand("insert into UserManagement values(?,?,?,?,?,?,' ',?)", con)
                com.Parameters.AddWithValue("?", row.Cells(0).Value.ToString)
                com.Parameters.AddWithValue("?", row.Cells(1).Value.ToString)
                ' The validity date is stored as a short date string in the current culture.
                com.Parameters.AddWithValue("?", CDate(row.Cells(2).Value).ToShortDateString)
                com.Parameters.AddWithValue("?", CInt(row.Cells(3).Value))
                ' An unticked or empty Active cell is stored as False.
                com.Parameters.AddWithValue("?", CBool(If(row.Cells(4).Value, False)))
                ' An empty priority cell becomes 1. Val keeps the leading number, so "2a" is
                ' stored as 2 and "x" as 0.
                com.Parameters.AddWithValue("?", CInt(Val(If(row.Cells(5).Value, 1))))
                com.Parameters.AddWithValue("?", If(row.Cells(6).Value, "").ToString)
                com.ExecuteNonQuery()
            End If
        Next
        ObjMDI.StatusStrip.Items(0).Text = "Users Saved."
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Close()
    End Sub
End Class
