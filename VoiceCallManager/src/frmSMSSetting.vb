' Maintains an smssettings table of channels and their SMS text through the lsvsetting list and a
' two-field editor. FillList reads the whole table over the shared con connection into the list,
' with a blank leading column, so each row's first field is found at SubItems(1). The tool buttons
' switch between a browse state (add and delete enabled, editor locked) and an edit state (save
' and cancel enabled). Checking exactly one row while browsing loads it into the editor. Save
' inserts only when CheckAlready finds no row for the channel, and delete removes every checked
' row after confirmation.
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbConnection
Public Class frmSMSSetting

    Dim str As String, channel As String
    Dim i As Integer, j As Integer, k As Integer, p As Integer
    ''' <summary>
    ''' Shared by FillList and SortRecord: after FillList it points at the last header added, and
    ''' SortRecord then treats it as the previously sorted header whose arrow must be cleared.
    ''' </summary>
    Dim col As ColumnHeader
    Dim li As ListViewItem
    ''' <summary>
    ''' context is "Add", "Edit" or empty and steers savetool1_Click. first is set by FillList so
    ''' the next sort does not clear the image of a header FillList just created.
    ''' </summary>
    Dim context As String, exist As Boolean, active As Boolean, first As Boolean
    ''' <summary>
    ''' Browse state. ItemChecked reads savetool1.Enabled = False to know the editor is not in use.
    ''' </summary>
    Private Sub EnableButton()
        addtool1.Enabled = True : savetool1.Enabled = False
        deletetool1.Enabled = True : canceltool1.Enabled = False

    End Sub
    ''' <summary>
    ''' Edit state, the reverse of EnableButton. Save and cancel are the only ways back to browse
    ''' state.
    ''' </summary>
    Private Sub DisableButton()
        addtool1.Enabled = False : savetool1.Enabled = True
        deletetool1.Enabled = False : canceltool1.Enabled = True
    End Sub
    Private Sub EnableText()
        cmbchannel.Enabled = True : txtsms.Enabled = True
    End Sub
    Private Sub DisableText()
        cmbchannel.Enabled = False : txtsms.Enabled = False
    End Sub
    Private Sub ClearFields()
        cmbchannel.Text = "" : txtsms.Clear()
    End Sub
    ''' <summary>
    ''' Runs each time the form regains focus, so the form is re-maximized whenever the user returns
    ''' to it.
    ''' </summary>
    Private Sub frmSMSSetting_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
        Me.Width = ScreenW
        Me.Height = ScreenH
    End Sub
    Private Sub frmSMSSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = ScreenW
        Me.Height = ScreenH
        RefreshForm()
    End Sub
    ''' <summary>
    ''' Resets the form to browse state with an empty editor and a freshly loaded list.
    ''' </summary>
    Public Sub RefreshForm()
        Try
            Me.Width = ScreenW
            Me.Height = ScreenH
            EnableButton()
            DisableText()
            ClearFields()
            FillList()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub FillList()
        Try
            first = True
            lsvsetting.View = View.Details
            lsvsetting.Clear()
            ' Rows come back ordered by channel, so the list starts sorted before any column
            ' click.
            com = New OleDbCommand("select * from smssettings order by channel", con)
            dr = com.ExecuteReader
            ' This blank 30-pixel column holds the checkbox and the item text, which is left
            ' empty, so table field i lands in SubItems(i + 1).
            col = New ColumnHeader() : col.Width = 30 : col.Text = "" : lsvsetting.Columns.Add(col)
            For i = 0 To dr.FieldCount - 1
                col = New ColumnHeader()
                col.Text = dr.GetName(i)
                ' The first field gets 150 pixels and every other field gets 400.
                If i = 0 Then
                    col.Width = 150
                Else
                    col.Width = 400
                End If

                col.TextAlign = HorizontalAlignment.Left
                lsvsetting.Columns.Add(col)
            Next
            Do While dr.Read
                li = New ListViewItem
                li.Checked = False
                For i = 0 To dr.FieldCount - 1
                    ' In VB a string compared with Nothing is compared with the empty string, so
                    ' null and empty values both become a single space.
                    If dr.Item(i).ToString <> Nothing Then
                        li.SubItems.Add(dr.Item(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                lsvsetting.Items.Add(li)
            Loop
            ' The reader must be closed before any other command runs on the shared connection.
            dr.Close()


        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub addtool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addtool1.Click
        EnableText()
        DisableButton()
        ClearFields()
        cmbchannel.Focus()
        ' Makes the next save take the insert path.
        context = "Add"

    End Sub
    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Private Sub closetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closetool1.Click
        cmdclose_Click(sender, e)
    End Sub
    Private Sub canceltool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ClearFields()
        DisableText()
        EnableButton()
        ' Moves focus away from the now-disabled editor.
        Label59.Focus()

    End Sub
    Private Sub edittool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty channel box is the only case that shows the message. Otherwise the current
        ' channel is kept in channel and the editor is unlocked.
        If cmbchannel.Text <> "" Then
            context = "Edit"
            DisableButton()
            EnableText()
            channel = cmbchannel.Text
            cmbchannel.Focus()

        Else
            MsgBox("Edit can not apply on more then one Channel.Select only one Channel.", , "Invalid Selection")
        End If
    End Sub

    Private Sub DeleteRecords()
        Try
            Dim Lis As ListView.CheckedListViewItemCollection = lsvsetting.CheckedItems
            Dim m As String = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If m = DialogResult.Yes Then
                ' Reuses the form-level li field as the loop variable.
                For Each li In Lis
                    channel = li.SubItems(1).Text
                    ' The channel from SubItems(1) is passed through Rep before it is placed
                    ' inside the quoted SQL text.
                    com = New OleDbCommand("delete from smssettings where channel='" & Rep(channel) & "' ", con)
                    com.ExecuteNonQuery()

                Next
                ObjMDI.StatusStrip.Items.Item(0).Text = "Checked Records Deleted Successfully."
            End If
            ' Runs even when the user answers No, so the list is rebuilt and all checks, including
            ' chkall, are cleared.
            FillList()
            chkall.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub deletetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        DeleteRecords()
    End Sub
    Private Sub lsvsetting_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvsetting.ColumnClick
        SortRecord(e.Column)
    End Sub
    ''' <summary>
    ''' Clicking the header that was sorted last with an up arrow sorts it descending. Any other
    ''' click sorts ascending. For example, clicking column 2 twice gives ascending and then
    ''' descending, and clicking column 3 next clears column 2's arrow and sorts column 3 ascending.
    ''' </summary>
    Private Sub SortRecord(ByVal c As Integer)
        Dim header As ColumnHeader
        Dim order As SortOrder
        header = lsvsetting.Columns(c)
        If col Is Nothing Then
            order = SortOrder.Ascending
        Else
            If header.Equals(col) Then
                If col.ImageKey = "arrow-up.gif" Then
                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending
                End If
            Else
                order = SortOrder.Ascending
            End If
            If Not first Then
                col.ImageKey = ""
            End If
            first = False
        End If
        col = header
        If order = SortOrder.Ascending Then
            col.ImageKey = "arrow-up.gif"
        Else
            col.ImageKey = "arrow-down.gif"
        End If
        ' A new comparer is built for each click from the column index and the chosen order.
        lsvsetting.ListViewItemSorter = New ListViewComparer(c, order)
        lsvsetting.Sort()
    End Sub

    Private Sub lsvsetting_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lsvsetting.ItemChecked

        ' Works only in browse state, so checking rows during an add does not overwrite what the
        ' user is typing.
        If savetool1.Enabled = False Then
            ' Zero or several checked rows clear the editor. Only a single checked row is loaded
            ' from the table.
            If lsvsetting.CheckedItems.Count = 1 Then
                channel = lsvsetting.CheckedItems(0).SubItems(1).Text
                com = New OleDbCommand("select * from smssettings where channel=?", con)
                com.Parameters.AddWithValue("?", channel)
                dr = com.ExecuteReader()
                If dr.Read Then
                    cmbchannel.Text = dr("channel")
                    txtsms.Text = dr("smstext").ToString
                End If
                dr.Close()
            Else
                ClearFields()
            End If
        End If


    End Sub

    Private Sub lsvsetting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvsetting.KeyUp
        If e.KeyCode = Keys.Delete Then
            DeleteRecords()
        End If
    End Sub
    Private Sub chkall_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        If chkall.Checked = True Then
            For Each li In lsvsetting.Items
                li.Checked = True
            Next
        Else
            For Each li In lsvsetting.Items
                li.Checked = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets exist to True when a row matches but never sets it to False, so the caller must reset
    ''' it first.
    ''' </summary>
    Private Sub CheckAlready()
        com = New OleDbCommand("select * from smssettings where channel=?", con)
        com.Parameters.AddWithValue("?", cmbchannel.Text)
        dr = com.ExecuteReader()
        If dr.Read() Then

            MsgBox("Setting already Exist.", , "Exist")
            exist = True
        End If
        dr.Close()
    End Sub
    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            If cmbchannel.Text = "" Then
                MsgBox("Please Select Channel.", MsgBoxStyle.Information, "Cann't Empty")
                cmbchannel.Focus()
                Exit Sub
            End If

            ' Any context other than "Edit" goes down the duplicate check and insert path.
            If context <> "Edit" Then
                exist = False
                CheckAlready()
                If exist = False Then

                    ' OleDb binds ? placeholders by position, so the channel must be added before
                    ' the SMS text, matching the table's column order.
                    com = New OleDbCommand("insert into smssettings values(?,?)", con)
                    com.Parameters.AddWithValue("?", cmbchannel.Text)
                    com.Parameters.AddWithValue("?", txtsms.Text)
                    com.ExecuteNonQuery()
                Else
                    cmbchannel.Focus()
                    ' Leaves the form in edit state so the user can pick another channel.
                    Exit Sub
                End If
            End If
            ' After a successful save, returns to browse state and reloads the list so the new row
            ' appears.
            context = ""
            ClearFields()
            EnableButton()
            DisableText()
            FillList()
            ToolStrip1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub


End Class
