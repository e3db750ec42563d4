' Manages named text-to-speech profiles stored in the voiceprofile table: each holds a voice
' description, rate, volume, format and a derived format number. FillList loads every row into a
' checkbox list view, and checking a single row copies it into the edit fields. The form has a
' browse mode and an edit mode, switched by EnableButton/DisableButton together with
' DisableText/EnableText; while in edit mode, Save is enabled and acts as the mode flag. The add,
' edit, save and delete handlers share com and dr for their queries, plus the context, prflname
' and exist fields.
Imports System.Data.OleDb
Imports SpeechLib

Public Class frmVoiceProfile
    Private Svoice As SpVoice
    Private Token As ISpeechObjectToken
    Private svsf As SpeechVoiceSpeakFlags
    Private strVoice As String
    ''' <summary>
    ''' i is the loop index in FillList; ftype holds the number derived from the chosen format just
    ''' before it is saved.
    ''' </summary>
    Private i, j, k, ftype As Integer
    ''' <summary>
    ''' col is shared by FillList, which leaves it pointing at the last header it added, and
    ''' SortRecord, which keeps it pointing at the currently sorted header.
    ''' </summary>
    Private col As ColumnHeader
    Private li As ListViewItem
    Private context As String
    ''' <summary>
    ''' exist is set only by CheckAlready; first is True from a reload until the first column sort
    ''' after it.
    ''' </summary>
    Private exist, active, first As Boolean
    ''' <summary>
    ''' prflname holds the name a profile had before editing, and the name of each row as it is
    ''' deleted.
    ''' </summary>
    Private prflname As String

    ''' <summary>
    ''' Browse mode: the list can be acted on, and Save and Cancel are off.
    ''' </summary>
    Private Sub EnableButton()
        addtool1.Enabled = True
        edittool1.Enabled = True
        savetool1.Enabled = False
        deletetool1.Enabled = True
        canceltool1.Enabled = False
    End Sub

    ''' <summary>
    ''' Edit mode: only Save and Cancel are on, so the list-driven actions cannot run during an add
    ''' or edit.
    ''' </summary>
    Private Sub DisableButton()
        addtool1.Enabled = False
        edittool1.Enabled = False
        savetool1.Enabled = True
        deletetool1.Enabled = False
        canceltool1.Enabled = True
    End Sub

    Private Sub EnableText()
        txtprofilename.Enabled = True
        cmbvoice.Enabled = True
        cmbrate.Enabled = True
        cmbvolume.Enabled = True
        cmbformat.Enabled = True
    End Sub

    Private Sub DisableText()
        txtprofilename.Enabled = False
        cmbvoice.Enabled = False
        cmbrate.Enabled = False
        cmbvolume.Enabled = False
        cmbformat.Enabled = False
    End Sub
    Private Sub ClearFields()
        txtprofilename.Clear()
        cmbvoice.Text = ""
        cmbrate.Text = ""
        cmbvolume.Text = ""
        cmbformat.Text = ""
    End Sub

    ''' <summary>
    ''' Adds each installed voice's description to the combo box, so that cmbvoice text matches what
    ''' is stored in vpersonname.
    ''' </summary>
    Private Sub FillVoice()
        For Each Token In Svoice.GetVoices()
            strVoice = Token.GetDescription
            cmbvoice.Items.Add(strVoice)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the columns and rows from scratch. Column 0 is a blank 50-pixel column for the
    ''' checkbox, so table column n appears as SubItems(n + 1).
    ''' </summary>
    Private Sub FillList()
        Try
            first = True
            lsvvprofile.View = View.Details
            lsvvprofile.Clear()
            com = New OleDbCommand("select * from voiceprofile order by vprofilename", con)
            dr = com.ExecuteReader
            col = New ColumnHeader
            col.Width = 50
            col.Text = ""
            lsvvprofile.Columns.Add(col)
            For i = 0 To dr.FieldCount - 1
                col = New ColumnHeader
                col.Text = dr.GetName(i)
                col.Width = 130
                col.TextAlign = HorizontalAlignment.Left
                lsvvprofile.Columns.Add(col)
            Next

            While dr.Read
                li = New ListViewItem
                li.Checked = False
                For i = 0 To dr.FieldCount - 1
                    ' In VB a string compared with Nothing is compared with an empty string, so
                    ' null or empty values are shown as a single space.
                    If dr(i).ToString <> Nothing Then
                        li.SubItems.Add(dr(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                lsvvprofile.Items.Add(li)
            End While
            ' The reader is closed so that later commands can use the same connection.
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    Sub RefreshForm()
        Try
            EnableButton()
            DisableText()
            ' Called on Load; it creates the speech object that FillVoice enumerates.
            Svoice = New SpVoice

            FillVoice()
            ClearFields()
            FillList()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub frmVoiceProfile_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmVoiceProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshForm()
    End Sub

    Private Sub txtprofilename_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtprofilename.Validated
        ' Puts the name in proper case before save, so "sales team" becomes "Sales Team" and the
        ' duplicate check sees the stored form.
        txtprofilename.Text = StrConv(txtprofilename.Text, vbProperCase)
    End Sub


    Private Sub lsvvprofile_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvvprofile.ColumnClick
        SortRecord(e.Column)
    End Sub

    ''' <summary>
    ''' Toggles only when the same header is clicked again: if it shows arrow-up it sorts
    ''' descending, and otherwise it sorts ascending. A different header always starts ascending.
    ''' Because FillList leaves col at its last header, the first flag keeps the first sort after a
    ''' reload from clearing that header's image key.
    ''' </summary>
    Private Sub SortRecord(ByVal c As Int32)
        Dim new_sorting_column As ColumnHeader = lsvvprofile.Columns(c)
        Dim sort_order As SortOrder
        If col Is Nothing Then
            sort_order = SortOrder.Ascending
        Else
            If new_sorting_column.Equals(col) Then

                If col.ImageKey = "arrow-up.gif" Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                sort_order = SortOrder.Ascending
            End If

            If first = False Then
                col.ImageKey = ""
            End If
            first = False
        End If
        col = new_sorting_column
        If sort_order = SortOrder.Ascending Then
            col.ImageKey = "arrow-up.gif"
        Else
            col.ImageKey = "arrow-down.gif"
        End If

        ' The comparer receives the clicked column index and the chosen order, and Sort applies it
        ' right away.
        lsvvprofile.ListViewItemSorter = New ListViewComparer(c, sort_order)
        lsvvprofile.Sort()
    End Sub
    Private Sub lsvvprofile_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lsvvprofile.ItemChecked
        ' Only in browse mode, and only when exactly one row is checked, is that profile reloaded
        ' from the table into the fields. Zero checked rows, or more than one, clear them.
        If savetool1.Enabled = False Then
            If lsvvprofile.CheckedItems.Count = 1 Then
                ' SubItems(1) is the first table column, which insert and update fill with the
                ' profile name.
                prflname = lsvvprofile.CheckedItems.Item(0).SubItems(1).Text
                com = New OleDbCommand("select * from voiceprofile where vprofilename=?", con)
                com.Parameters.AddWithValue("@vprofilename", prflname)
                dr = com.ExecuteReader
                If dr.Read Then
                    txtprofilename.Text = dr("vprofilename")
                    cmbvoice.Text = dr("vpersonname")
                    cmbrate.Text = dr("rate")
                    cmbvolume.Text = dr("volume")
                    cmbformat.Text = dr("format")
                End If
                dr.Close()
            Else

                ClearFields()
            End If
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Private Sub lsvvprofile_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvvprofile.KeyUp

        ' As the Delete button, the key does nothing while a profile is being added or edited.
        If e.KeyCode = Keys.Delete And deletetool1.Enabled Then
            DeleteRecords()
        End If

    End Sub
    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        If chkall.Checked = True Then
            ' Changing each item's Checked state raises ItemChecked once per row. So with one row,
            ' its profile loads; with several rows, the fields end up cleared.
            For Each li In lsvvprofile.Items
                li.Checked = True
            Next
        Else
            For Each li In lsvvprofile.Items
                li.Checked = False
            Next
        End If
    End Sub
    Private Sub addtool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addtool1.Click
        EnableText()
        DisableButton()
        ClearFields()
        txtprofilename.Focus()
        ' context decides in savetool1_Click whether an insert or an update runs.
        context = "Add"
    End Sub

    Private Sub edittool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edittool1.Click
        ' The name box is only filled when exactly one row is checked, so a blank name means there
        ' is no single profile to edit.
        If txtprofilename.Text <> "" Then

            context = "Edit"
            DisableButton()
            EnableText()
            ' The old name is kept so the update's where clause can still find the row after it is
            ' renamed.
            prflname = txtprofilename.Text
            txtprofilename.Focus()
        Else
            MsgBox("Edit can not apply on more then one Contact.Select only one contact.", , "Invalid Selection")
        End If
    End Sub

    ''' <summary>
    ''' The caller must reset exist to False first, because this method only ever sets it to True.
    ''' </summary>
    Private Sub CheckAlready()
        com = New OleDbCommand("select * from voiceprofile where vprofilename=?", con)
        com.Parameters.AddWithValue("@vprofilename", txtprofilename.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            MsgBox("Profile already Exist.", , "Exist")
            exist = True
        End If
        dr.Close()
    End Sub

    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            If txtprofilename.Text = "" Then
                MsgBox("Please Enter Profile Name.", MsgBoxStyle.Information, "Cann't Empty")
                txtprofilename.Focus()
                Exit Sub
            End If
            If cmbvoice.Text = "" Then
                MsgBox("Please Select Voice.", MsgBoxStyle.Information, "Cann't Empty")
                cmbvoice.Focus()
                Exit Sub
            End If
            If cmbrate.Text = "" Then
                MsgBox("Please Select Rate.", MsgBoxStyle.Information, "Cann't Empty")
                cmbrate.Focus()
                Exit Sub
            End If
            If cmbvolume.Text = "" Then
                MsgBox("Please Select Volume.", MsgBoxStyle.Information, "Cann't Empty")
                cmbvolume.Focus()
                Exit Sub
            End If
            If cmbformat.Text = "" Then
                MsgBox("Please Select Format.", MsgBoxStyle.Information, "Cann't Empty")
                cmbformat.Focus()
                Exit Sub
            End If
            ' The format's position in the list is offset by 4: the first entry gives 4, and the
            ' third gives 6.
            ftype = cmbformat.SelectedIndex + 4
            If context <> "Edit" Then
                exist = False
                CheckAlready()
                If exist = False Then

                    ' OleDb binds ? placeholders by position and ignores parameter names. With no
                    ' column list, the six values must follow the table's column order.
                    com = New OleDbCommand("insert into voiceprofile values(?,?,?,?,?,? )", con)
                    com.Parameters.AddWithValue("@vprofilename", txtprofilename.Text)
                    com.Parameters.AddWithValue("@vpersonname", cmbvoice.Text)
                    ' CDbl throws on text that is not a number; the Catch block then reports it,
                    ' and the form stays in edit mode.
                    com.Parameters.AddWithValue("@rate", CDbl(cmbrate.Text))
                    com.Parameters.AddWithValue("@volume", CDbl(cmbvolume.Text))
                    com.Parameters.AddWithValue("@format", cmbformat.Text)
                    com.Parameters.AddWithValue("@ftype", ftype)
                    com.ExecuteNonQuery()
                Else
                    txtprofilename.Focus()
                    Exit Sub
                End If
            Else
                com = New OleDbCommand("update voiceprofile set vprofilename=?,vpersonname=?,rate=?,volume=?,format=?,ftype=? where vprofilename=? ", con)
                com.Parameters.AddWithValue("@vprofilename", txtprofilename.Text)
                com.Parameters.AddWithValue("@vpersonname", cmbvoice.Text)
                com.Parameters.AddWithValue("@rate", CDbl(cmbrate.Text))
                com.Parameters.AddWithValue("@volume", CDbl(cmbvolume.Text))
                com.Parameters.AddWithValue("@format", cmbformat.Text)
                com.Parameters.AddWithValue("@ftype", ftype)
                ' The seventh value fills the where clause with the pre-edit name.
                com.Parameters.AddWithValue("@oldname", prflname)

                com.ExecuteNonQuery()
            End If
            ' Resets to browse mode and reloads the list so that the saved row appears.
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

    Private Sub deletetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        DeleteRecords()
    End Sub

    Private Sub DeleteRecords()
        Try
            Dim sms As String
            ' Deletes only touch the database, not the list, so this checked collection stays
            ' stable while the loop runs, until FillList rebuilds it.
            Dim lvs As ListView.CheckedListViewItemCollection = lsvvprofile.CheckedItems
            sms = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If sms = vbYes Then
                For Each li In lvs
                    prflname = li.SubItems.Item(1).Text
                    com = New OleDbCommand("delete from voiceprofile where vprofilename=? ", con)
                    com.Parameters.AddWithValue("@vprofilename", prflname)
                    com.ExecuteNonQuery()
                    ClearFields()
                Next
                ObjMDI.StatusStrip.Items(0).Text = "Checked Records Deleted Successfully."
            End If
            ' The list is reloaded and chkall cleared whether or not the deletion was confirmed.
            FillList()
            chkall.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub canceltool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ' Leaves the database untouched and returns to browse mode, discarding any typed values.
        ClearFields()
        DisableText()
        EnableButton()
        Label1.Focus()
    End Sub
End Class
