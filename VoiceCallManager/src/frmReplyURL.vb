' Shows the single stored reply URL from replytable in a text box, and saves edits by replacing
' the table's contents with one row.
Imports System.Data.OleDb

Public Class frmReplyURL

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmReplyURL_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs whenever the form regains focus, not only on first display.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmReplyURL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtrurl.Clear()
        com = New OleDbCommand("select * from replytable", con)
        dr = com.ExecuteReader
        ' Only the first row is shown; an empty table leaves the box blank.
        If dr.Read Then
            txtrurl.Text = CStr(dr("Replyurlstr"))
        End If
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Deleting first keeps one row, so Load reads the saved value.
        com1 = New OleDbCommand("delete from replytable", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("insert into replytable values (?)", con)
        ' OleDb placeholders are positional, so the "?" name is not matched.
        com.Parameters.AddWithValue("?", txtrurl.Text)
        com.ExecuteNonQuery()
        MsgBox("Recoed Saved.", MsgBoxStyle.OkOnly, "Save")
    End Sub
End Class
