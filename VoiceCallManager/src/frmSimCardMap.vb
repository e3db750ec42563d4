''' <summary>MapSimNo: the SIM's AT+CIMI reply and its mobile number, which the call window shows.</summary>
Public Class frmSimCardMap

    ''' <summary>
    ''' Fills the grid with one row per stored pair, sorted by the imei column. The reader is closed
    ''' afterwards because the shared connection can have only one open reader before the next
    ''' command runs on it.
    ''' </summary>
    Private Sub frmSimCardMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        com = New OleDbCommand("select * from MapSimNo order by imei", con)
        dr = com.ExecuteReader
        While dr.Read
            dgvmap.Rows.Add(dr("imei"), dr("mobileno"))
        End While
        dr.Close()
    End Sub

    Private Sub frmSimCardMap_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Save first deletes every stored row and then inserts the grid's rows, so the grid
        ' becomes the whole table. If an insert fails partway, the table keeps only the rows
        ' inserted before the failure.
        com = New OleDbCommand("delete from MapSimNo", con)
        com.ExecuteNonQuery()
        For Each row As DataGridViewRow In dgvmap.Rows
            ' A blank first cell holds Nothing, and in VB Nothing <> "" is False, so blank and
            ' empty rows are both skipped.
            If Not row.IsNewRow AndAlso row.Cells(0).Value <> "" Then
                com = New OleDbCommand("insert into MapSimNo values(?,?)", con)
                com.Parameters.AddWithValue("?", row.Cells(0).Value.ToString.Trim)
                ' A missing mobile number is stored as an empty string.
                com.Parameters.AddWithValue("?", If(row.Cells(1).Value, "").ToString.Trim)
                com.ExecuteNonQuery()
            End If
        Next
        ObjMDI.StatusStrip.Items(0).Text = "SIM Numbers Saved."
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Close()
    End Sub
End Class
