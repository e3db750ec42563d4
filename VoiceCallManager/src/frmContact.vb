''' <summary>
''' Keeps the contactmaster table through one list and one set of fields that switch between
''' browsing and editing. RefreshForm is the common reset: it returns to browse mode, reloads the
''' group choices, clears the fields and reloads the list. Save, delete and import all end with it.
''' Selecting a row copies it into the fields, and Edit and Delete take the row's key from those
''' fields, so a row must be selected first. The shared com and dr are reused by each query, so each
''' reader is closed before the next command runs.
''' </summary>
Public Class frmContact
    ''' <summary>
    ''' "Add" or "Edit" while the fields are open; oldfirst, oldlast and oldmobile keep the edited row,
    ''' since contactmaster has no key of its own.
    ''' </summary>
    Dim context, oldfirst, oldlast, oldmobile As String
    ''' <summary>
    ''' Reused both as the row being built in FillList and as the selected row read back in the
    ''' selection handler.
    ''' </summary>
    Dim li As ListViewItem

    Private Sub frmContact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshForm()
    End Sub

    Private Sub frmContact_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, so coming back to this window returns to browse mode and
        ' clears any fields left open.
        WindowState = FormWindowState.Maximized
        RefreshForm()
    End Sub

    Public Sub RefreshForm()
        Try
            Browse(True)
            FillGroup()
            ClearFields()
            FillList()
        Catch ex As Exception
            ' A failure in any of the four steps shows the message and stack trace, and the steps
            ' after it are skipped.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>Browse mode lists; edit mode opens the fields and Save/Cancel.</summary>
    Private Sub Browse(ByVal browsing As Boolean)
        addtool1.Enabled = browsing
        edittool1.Enabled = browsing
        deletetool1.Enabled = browsing
        savetool1.Enabled = Not browsing
        canceltool1.Enabled = Not browsing
        GroupBox1.Enabled = Not browsing
        ' Clearing context on entering browse mode is what lets the selection handler fill the
        ' fields again.
        If browsing Then context = ""
    End Sub

    Private Sub ClearFields()
        txtfname.Clear()
        txtlname.Clear()
        txtmobile.Clear()
        cmbgroup.Text = ""
        chkactive.Checked = True
    End Sub

    Private Sub FillGroup()
        cmbgroup.Items.Clear()
        ' The leading empty item lets a contact be saved with no group.
        cmbgroup.Items.Add("")
        com = New OleDb.OleDbCommand("select groupname from groupmaster order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read()
            cmbgroup.Items.Add(dr(0).ToString)
        End While
        dr.Close()
    End Sub

    ''' <summary>Every contact, and the main window's "Contacts (n)" caption, which counts the active ones.</summary>
    Private Sub FillList()
        lsvcontact.Items.Clear()
        com = New OleDb.OleDbCommand("select * from contactmaster order by firstname", con)
        dr = com.ExecuteReader
        While dr.Read()
            ' Columns 0 to 4 of select * are read in table order: first name, last name, mobile,
            ' group, active. The selection handler and the positional insert in savetool1_Click
            ' both rely on that order.
            li = New ListViewItem(dr(0).ToString)
            For i As Integer = 1 To 4
                li.SubItems.Add(dr(i).ToString)
            Next
            lsvcontact.Items.Add(li)
        End While
        dr.Close()
        com = New OleDb.OleDbCommand("select count(*) from contactmaster where active=True ", con)
        Dim count As Integer = CInt(com.ExecuteScalar)
        ' For example, 3 active contacts give "Contacts (3)"; with none the count is dropped and
        ' the caption reads "Contacts".
        ObjMDI.cmdcontact.Text = If(count <> 0, "Contacts (" & count & ")", "Contacts")
    End Sub

    Private Sub lsvcontact_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvcontact.SelectedIndexChanged
        ' Fields follow the selection only in browse mode, so clicking the list while adding or
        ' editing leaves the typed values alone.
        If context = "" And lsvcontact.SelectedItems.Count = 1 Then
            li = lsvcontact.SelectedItems(0)
            txtfname.Text = li.Text
            txtlname.Text = li.SubItems(1).Text
            txtmobile.Text = li.SubItems(2).Text
            cmbgroup.Text = li.SubItems(3).Text
            ' The active column arrives as the text of a Boolean, which CBool turns back into the
            ' check state.
            chkactive.Checked = CBool(li.SubItems(4).Text)
        End If
    End Sub

    Private Sub addtool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addtool1.Click
        Browse(False)
        context = "Add"
        ClearFields()
        txtfname.Focus()
    End Sub

    Private Sub edittool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edittool1.Click
        If lsvcontact.SelectedItems.Count <> 1 Then
            MsgBox("Please Select Contact.", , "Select Contact")
            Exit Sub
        End If
        ' The fields still hold the selected row, so these three values become the update's key,
        ' taken before the user can change them.
        oldfirst = txtfname.Text
        oldlast = txtlname.Text
        oldmobile = txtmobile.Text
        Browse(False)
        context = "Edit"
        txtfname.Focus()
    End Sub

    Private Sub txtfname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfname.Validated, txtlname.Validated
        ' Handles both name boxes. Because sender is late bound, its Text is proper-cased when
        ' focus leaves, e.g. "ANNA marie" becomes "Anna Marie".
        sender.Text = StrConv(sender.Text, VbStrConv.ProperCase)
    End Sub

    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            ' Last name and group may be left empty; first name and mobile may not.
            If txtfname.Text = "" Or txtmobile.Text = "" Then
                MsgBox("Please Enter First Name and Mobile No.", MsgBoxStyle.Information, "Cann't Empty")
                Exit Sub
            End If
            If context = "Add" Then
                com = New OleDb.OleDbCommand("insert into contactmaster values(?,?,?,?,?)", con)
            Else
                ' The edited row is found by its old first name, last name and mobile together,
                ' and every row matching all three is changed.
                com = New OleDb.OleDbCommand("update contactmaster set firstname=?,lastname=?,mobileno=?,groupname=?,active=? where firstname=? and lastname=? and mobileno=?", con)
            End If
            ' OleDb binds by position, so these five follow the insert's column order and the
            ' update's SET list, and the three old values after them fill the WHERE placeholders.
            com.Parameters.AddWithValue("?", txtfname.Text)
            com.Parameters.AddWithValue("?", txtlname.Text)
            com.Parameters.AddWithValue("?", txtmobile.Text)
            com.Parameters.AddWithValue("?", cmbgroup.Text)
            com.Parameters.AddWithValue("?", chkactive.Checked)
            If context = "Edit" Then
                com.Parameters.AddWithValue("?", oldfirst)
                com.Parameters.AddWithValue("?", oldlast)
                com.Parameters.AddWithValue("?", oldmobile)
            End If
            com.ExecuteNonQuery()
            frmGroup.CountContacts()
            RefreshForm()
            ObjMDI.StatusStrip.Items(0).Text = "Record Saved Successfully."
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub deletetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        ' Without exactly one selected row nothing happens, and no message is shown.
        If lsvcontact.SelectedItems.Count <> 1 Then Exit Sub
        If MessageBox.Show("Really  want to Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            com = New OleDb.OleDbCommand("delete from contactmaster where firstname=? and lastname=? and mobileno=?", con)
            ' The key comes from the fields the selection filled, using the same three columns as
            ' the update's WHERE.
            com.Parameters.AddWithValue("?", txtfname.Text)
            com.Parameters.AddWithValue("?", txtlname.Text)
            com.Parameters.AddWithValue("?", txtmobile.Text)
            com.ExecuteNonQuery()
            frmGroup.CountContacts()
            RefreshForm()
            ObjMDI.StatusStrip.Items(0).Text = "Record Deleted Successfully."
        End If
    End Sub

    Private Sub canceltool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ClearFields()
        Browse(True)
    End Sub

    ''' <summary>Import and Export show the sample formats first; their Continue calls FileRead or FileWrite.</summary>
    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click, cmdexport.Click
        ' One handler serves both buttons and tells them apart by sender; the shared Mode is set
        ' before the formats form opens.
        Mode = If(sender Is cmdimport, "Import", "Export")
        ObjFormat = New frmFormats
        ObjFormat.MdiParent = ObjMDI
        ObjFormat.Show()
    End Sub

    ''' <summary>Adds the contacts of an Excel, CSV or text file, with no group (Groups imports into a group).</summary>
    Public Sub FileRead()
        OpenFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
        ' Blanking the name first makes an empty name after the dialog mean the user cancelled.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            ' The temporary frmGroup does the file transfer and is disposed when the Using block
            ' ends.
            Using g As New frmGroup
                g.TransferFile(OpenFileDialog1.FileName, "", True)
            End Using
            frmGroup.CountContacts()
            RefreshForm()
            ObjMDI.StatusStrip.Items(0).Text = "Contacts Imported."
        End If
    End Sub

    ''' <summary>Writes every contact to an Excel, CSV or text file.</summary>
    Public Sub FileWrite()
        SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            Using g As New frmGroup
                g.TransferFile(SaveFileDialog1.FileName, Nothing, False)
            End Using
            ObjMDI.StatusStrip.Items(0).Text = "Contacts Exported."
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

End Class
