''' <summary>
''' Lists rows of the Outbox table in a checkable list view, by default only rows created today and
''' at most OutCount per page. The query, expquery and cntquery fields hold the current view. The
''' today, All and search handlers rewrite them, ReadFolder runs query to fill the list and cntquery
''' to set totrow, totpg and the record labels, and the paging buttons rebuild query from totrow,
''' pgnum and wherepart. Checked rows drive delete, mark-pending and reply, which find a row by the
''' AutoNo and mobile number kept in subitems 1 and 2. Export runs expquery into a text or CSV file,
''' or into a copy of an Excel template.
''' </summary>
Public Class frmOutbox
    ''' <summary>
    ''' Page size. Default, search and paging queries take at most this many rows, and totpg is the
    ''' row count divided by it, rounded up.
    ''' </summary>
    Dim OutCount As Integer = 1000
    Dim str, filename As String
    ''' <summary>
    ''' query fills the list, cntquery counts the rows of the same view, and expquery drives export.
    ''' Except after a search, expquery has no filter, so export then covers the whole table.
    ''' </summary>
    Dim query, expquery, cntquery, nquery As String
    ''' <summary>
    ''' wherepart holds the search conditions (the text after the where keyword) and wherepart1 the
    ''' order-by clause, so the paging buttons can rebuild a search query.
    ''' </summary>
    Dim reply, ext, wherepart, wherepart1 As String
    Dim files() As String
    ''' <summary>
    ''' Row buffer for the text export; the seven expquery fields fill slots 0 to 6.
    ''' </summary>
    Dim a(10) As String
    Dim mobile, mes, strdttime, stat As String
    Dim f As IO.FileInfo
    Dim sr As IO.StreamReader
    Dim i, j, k, l, count, no, cnt, count1 As Integer
    ''' <summary>
    ''' Shared by two methods: CreateColumn leaves it on the last header it built, and SortRecord
    ''' then keeps it on the header sorted last, whose ImageKey carries the arrow.
    ''' </summary>
    Dim col As ColumnHeader
    Dim li As ListViewItem
    Dim checkedItems As ListView.CheckedListViewItemCollection
    Dim lsvItems As ListView.ListViewItemCollection
    ''' <summary>
    ''' True after each reload, so the first sort afterwards does not clear an arrow on the header
    ''' that CreateColumn left in col.
    ''' </summary>
    Dim first As Boolean
    ''' <summary>
    ''' all means every row is on one page, so the paging buttons do nothing; search makes paging
    ''' rebuild from wherepart; desc1 picks the direction of paged search queries and is set False
    ''' by cmdsearch.
    ''' </summary>
    Dim flag, search, all, desc1 As Boolean
    Dim o As Object
    ''' <summary>
    ''' totrow is the row count of the current view, pgnum the 1-based page shown and totpg the
    ''' number of pages.
    ''' </summary>
    Dim totrow, pgnum, totpg As Integer

    Private Sub frmOutbox_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Mono raises Activated before Load for a new MDI child; Load then runs it once the query is set.
        If query Is Nothing Then Exit Sub
        Me.WindowState = FormWindowState.Maximized
        Me.Width = ScreenW
        Me.Height = ScreenH
        ' Counts today's rows whatever the current query is; ReadFolder later replaces totrow with
        ' the count from cntquery.
        com = New OleDb.OleDbCommand("select count(*) from outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'", con)
        totrow = com.ExecuteScalar
        ' Coming back to the form keeps the page its query shows.
        If pgnum = 0 Then pgnum = 1
        ' Rounds up: 2500 rows give 2500 Mod 1000 = 500, so totpg = 2 + 1 = 3. Exactly 2000 rows
        ' give 2, and no rows give 0.
        If totrow Mod OutCount > 0 Then
            totpg = Math.Truncate(totrow / (OutCount)) + 1
        Else
            totpg = Math.Truncate(totrow / (OutCount))
        End If
        ' The filter lists and the rows are reloaded on every activation, so edits made elsewhere
        ' show when the user returns to the form.
        FillChannel()
        FillAudioPath()
        ReadFolder()
    End Sub
    Private Sub FillChannel()
        cmbchannel.Items.Clear()
        cmbchannel.Items.Add("Any")
        com = New OleDb.OleDbCommand("select distinct(channel) from Outbox", con)
        dr = com.ExecuteReader
        While dr.Read
            ' "Any" is added first and skipped if the table also holds it, so it appears once, at
            ' the top.
            If dr(0).ToString <> "Any" Then
                cmbchannel.Items.Add(dr(0))
            End If
        End While
        dr.Close()
    End Sub
    Private Sub FillAudioPath()
        cmbaudio.Items.Clear()
        ' Offers each distinct audio path stored in the table as a search choice.
        com = New OleDb.OleDbCommand("select distinct(audiopath) from Outbox", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbaudio.Items.Add(dr(0))
        End While
        dr.Close()
    End Sub

    Private Sub frmOutbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = ScreenW
        Me.Height = ScreenH
        all = False
        ' Today's rows are found by comparing Access's Short Date text of createddttm with the
        ' string form of Now.Date, so both must use the same regional date format.
        query = "select top " & OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by AutoNo"
        expquery = "select MobileNo,PersonName,AudioPath,Channel,CreateddtTm,Priority,MessageID from Outbox order by AutoNo"
        cntquery = "select count(*) from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'"
        ' The lists, the page count and the rows are read by Activated.
        frmOutbox_Activated(sender, e)
    End Sub
    Private Sub CreateColumn(ByVal s As String, ByVal w As Integer)
        'create the column header by using ColumnHeader Class
        col = New ColumnHeader
        'columnheader caption
        col.Text = s
        'columnheader width
        col.Width = w
        'allign left the text
        col.TextAlign = HorizontalAlignment.Left
        'add the col into the listview col collection
        lsvoutbox.Columns.Add(col)

    End Sub
    ''' <summary>
    ''' Rebuilds the columns and rows from query and the counters from cntquery. Every change of
    ''' view, and every action that edits rows, ends by calling it.
    ''' </summary>
    Private Sub ReadFolder()
        Try
            first = True
            lsvoutbox.View = View.Details
            ' Clear removes the columns as well as the items, so the headers are created again on
            ' each load.
            lsvoutbox.Clear()
            CreateColumn("", 30)
            ' Width 0 hides AutoNo but keeps it in subitem 1, where delete and pending read it.
            ' The header order assumes the column order that select * returns for Outbox.
            CreateColumn("Auto No", 0)
            CreateColumn("Mobile No", 100)
            CreateColumn("Person Name", 70)
            CreateColumn("AudioPath", 280)
            CreateColumn("Channel", 80)
            CreateColumn("CreateDateTime", 170)
            CreateColumn("Priority", 70)
            CreateColumn("MessageID", 70)

            com = New OleDb.OleDbCommand(query, con)
            dr = com.ExecuteReader
            While dr.Read
                ' Subitem 0 stays empty and holds the check box, so field i lands in subitem i +
                ' 1.
                li = New ListViewItem
                li.Checked = False
                For i = 0 To dr.FieldCount - 1
                    ' DBNull gives an empty string, and VB compares Nothing as an empty string, so
                    ' null or empty fields are shown as a single space.
                    If dr(i).ToString <> Nothing Then
                        li.SubItems.Add(dr(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next i
                lsvoutbox.Items.Add(li)
            End While
            dr.Close()
            ' The total comes from its own query because the list holds at most OutCount rows of
            ' the view.
            com1 = New OleDb.OleDbCommand(cntquery, con)
            count1 = com1.ExecuteScalar
            lblcnt.Text = count1 & " Records"

            totrow = count1
            If all = True Then
                lblrec.Text = "1 To & " & count1
            Else
                ' Same rounding as in Activated, now for the count of the current view.
                If totrow Mod OutCount > 0 Then
                    totpg = Math.Truncate(totrow / (OutCount)) + 1
                Else
                    totpg = Math.Truncate(totrow / (OutCount))
                End If
                If count1 < OutCount Then
                    lblrec.Text = "1 To & " & count1
                Else
                    ' With 2500 rows, page 2 shows 1001 to 2000 (pgnum * OutCount). The last page,
                    ' 3, ends at the total and shows 2001 to 2500.
                    If pgnum = totpg Then
                        lblrec.Text = ((pgnum - 1) * OutCount + 1) & " To & " & count1
                    Else
                        lblrec.Text = ((pgnum - 1) * OutCount + 1) & " To & " & pgnum * OutCount
                    End If
                End If
            End If
        Catch ex As Exception
            ' Query or fill errors are reported with their stack trace; rows already added stay in
            ' the list.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' A click on the header that already shows arrow-up sorts descending; any other click sorts
    ''' ascending. The arrow moves to the clicked header and the previous one is cleared, except on
    ''' the first sort after a reload.
    ''' </summary>
    Private Sub SortRecord(ByVal c As Integer)
        Dim clickedCol As ColumnHeader = lsvoutbox.Columns(c)
        Dim order As SortOrder

        If col Is Nothing Then
            order = SortOrder.Ascending
        Else
            If clickedCol.Equals(col) Then
                If col.ImageKey = "arrow-up.gif" Then
                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending
                End If
            Else
                order = SortOrder.Ascending
            End If

            If Not first Then col.ImageKey = ""
            first = False
        End If

        col = clickedCol

        If order = SortOrder.Ascending Then
            col.ImageKey = "arrow-up.gif"
        Else
            col.ImageKey = "arrow-down.gif"
        End If

        ' The comparer gets the column index and direction, and Sort applies it at once. This
        ' reorders only the view; the next reload returns to AutoNo order.
        lsvoutbox.ListViewItemSorter = New ListViewComparer(c, order)
        lsvoutbox.Sort()

    End Sub
    Private Sub lsvoutbox_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvoutbox.ColumnClick
        SortRecord(e.Column)
    End Sub
    Private Sub deletetool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool.Click
        DeleteRecords()
    End Sub
    Private Sub DeleteRecords()
        Dim res As String
        Try
            res = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Nothing is deleted unless the user answers Yes.
            If res = vbYes Then
                checkedItems = lsvoutbox.CheckedItems
                For Each li In checkedItems
                    no = li.SubItems(1).Text
                    mobile = li.SubItems(2).Text
                    ' OleDb binds ? parameters by position, so the values must be added as
                    ' mobileno then autono; the names are labels only. A row is deleted only where
                    ' both its AutoNo and its number match.
                    com = New OleDb.OleDbCommand("delete from outbox where mobileno=? and autono=?", con)
                    com.Parameters.AddWithValue("@mobileno", mobile)
                    com.Parameters.AddWithValue("@autono", no)
                    com.ExecuteNonQuery()
                Next li
                ObjMDI.StatusStrip.Items(0).Text = "Checked Records Deleted Successfully."
                ' Reloads so the deleted rows disappear. Clearing chkall afterwards fires its
                ' handler, which unchecks the new items.
                ReadFolder()
                chkall.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub replytool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles replytool.Click
        count = lsvoutbox.CheckedItems.Count
        ' Reply needs exactly one checked row; zero or several only show the message.
        If count <> 1 Then
            MsgBox("Reply Not Allowed on Zero or more then One MobileNo.", MsgBoxStyle.OkOnly, "Invalid Selection")
        ElseIf count = 1 Then
            ' An open compose window is reused. A new one is created as a child of the same MDI
            ' parent only when none exists or the old one was closed.
            If Not IsNothing(ObjCompose) Then
                If Not ObjCompose.IsDisposed Then
                    ObjCompose.Show()
                    ObjCompose.BringToFront()
                Else
                    ObjCompose = New frmCompose()
                    ObjCompose.MdiParent = Me.MdiParent
                    ObjCompose.Show()
                End If
            Else
                ObjCompose = New frmCompose()
                ObjCompose.MdiParent = Me.MdiParent
                ObjCompose.Show()
            End If

            mobile = lsvoutbox.CheckedItems.Item(0).SubItems(2).Text
            ' Keeps the last 10 characters, so a 12-character number with a 2-digit prefix is cut
            ' to its final 10 digits.
            If mobile.Length > 10 Then
                mobile = mobile.Substring(mobile.Length - 10)
            End If

            ObjCompose.txtmobileno.Text = mobile

        End If

    End Sub
    Private Sub forwardtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles forwardtool.Click
        count = lsvoutbox.CheckedItems.Count
        If count <> 1 Then
            MsgBox("Reply Not Allowed on Zero or more then One MobileNo.", MsgBoxStyle.OkOnly, "Invalid Selection")
        ElseIf count = 1 Then
            If Not IsNothing(ObjCompose) Then
                If Not ObjCompose.IsDisposed Then
                    ObjCompose.Show()
                    ObjCompose.BringToFront()
                Else
                    ObjCompose = New frmCompose()
                    ObjCompose.MdiParent = Me.MdiParent
                    ObjCompose.Show()
                End If
            Else
                ObjCompose = New frmCompose()
                ObjCompose.MdiParent = Me.MdiParent
                ObjCompose.Show()
            End If
            ' Forward opens the compose window with an empty number box for the user to fill.
            ObjCompose.txtmobileno.Text = ""
        End If
    End Sub

    Private Sub exporttool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exporttool.Click
        Try
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"

            ' Clearing FileName means a cancelled dialog leaves it empty, and the empty check
            ' below then skips the export.
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.ShowDialog()
            str = SaveFileDialog1.FileName
            filename = str

            If str <> "" Then
                Try
                    ' The type is the text after the last dot, lower-cased. A name without a dot
                    ' yields the whole name and falls through to the invalid-type message.
                    If (str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Or str.Substring(str.LastIndexOf(".") + 1).ToLower = "xlsx") Then
                        WriteExcel()
                        ObjMDI.StatusStrip.Items(0).Text = "Outbox Exported to Excel File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
                        WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = "Outbox Exported to Text File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
                        ' CSV and text share one writer, since both are written comma-separated.
                        WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = "Outbox Exported to CSV File."
                    Else
                        MsgBox("Invalid File Type", , "Invalid Type")
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString & vbNewLine & ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Writes a header line, then one line per expquery row with each field passed through CsvField
    ''' and joined by commas. The header order must match the column order of expquery.
    ''' </summary>
    Private Sub WriteText()
        Dim SW As New IO.StreamWriter(filename)
        SW.WriteLine("Mobile No,Person Name,Audio Path,Channel,Create Date Time,Priority,MessageID")
        ' Exports the rows of the last search (every Outbox row when there is none), in AutoNo order.
        com = New OleDb.OleDbCommand(expquery, con)
        dr = com.ExecuteReader
        While dr.Read
            For i = 0 To dr.FieldCount - 1
                ' As in ReadFolder, null fields become empty strings before formatting.
                If dr(i).ToString <> Nothing Then
                    a(i) = dr(i)
                Else
                    a(i) = ""
                End If
            Next i
            str = CsvField(a(0))
            For i = 1 To dr.FieldCount - 1
                str = str + "," + CsvField(a(i))
            Next i
            SW.WriteLine(str)
        End While
        dr.Close()
        SW.Close()
    End Sub
    Private Sub WriteExcel()
        ' Export goes through Excel interop, so Excel must be installed on the machine.
        Dim oExcel As New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim File As System.IO.FileInfo
        Dim Path As String
        Dim fileext As String
        ' Removes \bin\debug from the startup path, ignoring case, so the template is found in the
        ' project's Data folder when run from the build output.
        Path = Replace(Application.StartupPath, "\bin\debug", "", , , vbTextCompare)
        fileext = filename.Substring(filename.LastIndexOf(".") + 1).ToLower
        If (fileext = "xlsx") Then
            Path = Path & "\Data\DummyOutbox.xlsx"
        Else
            Path = Path & "\Data\DummyOutbox.xls"
        End If

        File = New System.IO.FileInfo(Path)
        ' Copies the template over the chosen file, overwriting it, so the workbook starts from
        ' the template in the format its extension names.
        File.CopyTo(filename, True)

        oBook = oExcel.Workbooks.Open(filename)
        oSheet = oBook.ActiveSheet

        com = New OleDb.OleDbCommand(expquery, con)
        dr = com.ExecuteReader
        ' Data starts on row 2; row 1 keeps what the template holds.
        k = 2
        While dr.Read
            ' j starts at character code 65, column A, and steps through A to G for the seven
            ' fields. The third record goes to A4 through G4.
            j = 65
            For i = 0 To 6
                oSheet.Range(Chr(j) & k).Value = dr(i)
                j = j + 1
            Next i
            k = k + 1
        End While
        dr.Close()
        ' Saves into the copied file, then closes the workbook and quits Excel.
        oBook.Save()
        oBook.Close()
        oExcel.Quit()

        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing

    End Sub
    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        ' Checks or unchecks only the items on the current page. The pending action reads a
        ' checked chkall as "every row".
        If chkall.Checked = True Then
            For Each li In lsvoutbox.Items()
                li.Checked = True
            Next li
        Else
            For Each li In lsvoutbox.Items()
                li.Checked = False
            Next li
        End If
    End Sub
    Private Sub lsvoutbox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvoutbox.KeyUp
        If e.KeyCode = Keys.Delete Then
            DeleteRecords()
        End If
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Private Sub pendingtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pendingtool.Click
        If chkall.Checked = True Then
            ' With chkall checked, this update has no WHERE clause and marks every row of the
            ' table, including rows off this page or outside the search.
            com = New OleDb.OleDbCommand("update outbox set status ='Pending' ", con)
            com.ExecuteNonQuery()
        Else
            checkedItems = lsvoutbox.CheckedItems
            For Each li In checkedItems
                no = li.SubItems(1).Text
                mobile = li.SubItems(2).Text
                ' Parameters are bound by position, as in DeleteRecords.
                com = New OleDb.OleDbCommand("update outbox set status ='Pending' where mobileno=? and autono=?", con)
                com.Parameters.AddWithValue("@mobileno", mobile)
                com.Parameters.AddWithValue("@autono", no)
                com.ExecuteNonQuery()
            Next li
        End If
        ' Reloads so the list shows the new status.
        ReadFolder()
    End Sub
    Private Sub canceltool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool.Click
        ' Returns to today's view at page 1, clearing the All and search modes.
        all = False
        search = False
        pgnum = 1

        query = "select top " & OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by AutoNo"
        expquery = "select MobileNo,PersonName,AudioPath,Channel,CreateddtTm,Priority,MessageID from Outbox order by AutoNo"
        cntquery = "select count(*) from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'"

        ReadFolder()
    End Sub

    Private Sub alltool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles alltool.Click
        ' Loads the whole table without TOP, so every row is listed at once and the paging buttons
        ' exit early.
        all = True
        search = False
        pgnum = 1

        query = "select * from Outbox order by AutoNo"
        expquery = "select MobileNo,PersonName,AudioPath,Channel,CreateddtTm,Priority,MessageID from Outbox order by AutoNo"
        cntquery = "select count(*) from Outbox"
        ReadFolder()
    End Sub
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' Same reset as the cancel tool, and it also hides the search panel.
        all = False
        search = False
        pgnum = 1
        query = "select top " & OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by AutoNo"
        expquery = "select MobileNo,PersonName,AudioPath,Channel,CreateddtTm,Priority,MessageID from Outbox order by AutoNo"
        cntquery = "select count(*) from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'"
        ReadFolder()
        Panel1.Hide()

    End Sub

    Private Sub cmdreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreset.Click
        ' Clears the search fields but leaves the panel open.
        dtpfrom.Value = Now
        dtpto.Value = Now
        txtdtfrom.Clear()
        txtdtto.Clear()
        txtmobile.Clear()
        cmbchannel.Text = ""
        cmbaudio.Text = ""
        cmbpriority.Text = ""
        txtdtfrom.Focus()
    End Sub

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        ' Both dates, or at least one other field, must be filled, otherwise the WHERE clause would
        ' be left empty.
        If (Not IsDate(txtdtfrom.Text) Or Not IsDate(txtdtto.Text)) And txtmobile.Text = "" And cmbaudio.Text = "" And cmbchannel.Text = "" And cmbpriority.Text = "" Then
            MsgBox("Enter Details for Proper Search.", , "Enter Details")
        Else
            flag = False
            desc1 = False
            ' Each condition is appended in the same order to all three queries, so the count and
            ' the export match the list.
            expquery = "select MobileNo,PersonName,AudioPath,Channel,CreateddtTm,Priority,MessageID from outbox where"
            query = "select top " & OutCount & " * from outbox where"
            cntquery = "select count(*) from Outbox where"
            If IsDate(txtdtfrom.Text) And IsDate(txtdtto.Text) Then
                ' The end date is moved one day forward so the whole last day counts: a to-date of
                ' the 5th becomes midnight of the 6th. Dates are written M/d/yyyy between # signs,
                ' the order Access reads date literals in.
                expquery = expquery & " CreateddtTm between #" & Format(CDate(txtdtfrom.Text), "M/d/yyyy") & "# and  #" & Format(DateAdd(DateInterval.Day, 1, CDate(txtdtto.Text)), "M/d/yyyy") & "# "
                query = query & " CreateddtTm between #" & Format(CDate(txtdtfrom.Text), "M/d/yyyy") & "# and  #" & Format(DateAdd(DateInterval.Day, 1, CDate(txtdtto.Text)), "M/d/yyyy") & "# "
                cntquery = cntquery & " CreateddtTm between #" & Format(CDate(txtdtfrom.Text), "M/d/yyyy") & "# and  #" & Format(DateAdd(DateInterval.Day, 1, CDate(txtdtto.Text)), "M/d/yyyy") & "# "
                flag = True
            End If
            If txtmobile.Text <> "" Then
                ' flag records whether a condition is already present, so " and " goes only
                ' between conditions.
                If flag = True Then
                    query = query & " and "
                    expquery = expquery & " and "
                    cntquery = cntquery & " and "
                End If
                ' Single quotes are doubled so the text stays inside the SQL literal, and % on
                ' both sides matches any number containing the text.
                expquery = expquery & " mobileno like '%" & Replace(txtmobile.Text, "'", "''") & "%' "
                query = query & " mobileno like '%" & Replace(txtmobile.Text, "'", "''") & "%' "
                cntquery = cntquery & " mobileno like '%" & Replace(txtmobile.Text, "'", "''") & "%' "
                flag = True
            End If
            If cmbchannel.Text <> "" Then
                If flag = True Then
                    query = query & " and "
                    expquery = expquery & " and "
                    cntquery = cntquery & " and "
                End If
                expquery = expquery & " channel ='" & Replace(cmbchannel.Text, "'", "''") & "' "
                query = query & " channel ='" & Replace(cmbchannel.Text, "'", "''") & "' "
                cntquery = cntquery & " channel ='" & Replace(cmbchannel.Text, "'", "''") & "' "
                flag = True
            End If
            If cmbaudio.Text <> "" Then
                If flag = True Then
                    query = query & " and "
                    expquery = expquery & " and "
                    cntquery = cntquery & " and "
                End If
                expquery = expquery & " audiopath ='" & Replace(cmbaudio.Text, "'", "''") & "' "
                query = query & " audiopath ='" & Replace(cmbaudio.Text, "'", "''") & "' "
                cntquery = cntquery & " audiopath ='" & Replace(cmbaudio.Text, "'", "''") & "' "
                flag = True
            End If
            If cmbpriority.Text <> "" Then
                If flag = True Then
                    query = query & " and "
                    expquery = expquery & " and "
                    cntquery = cntquery & " and "
                End If
                ' Val turns non-numeric text into 0, so the condition is always numeric.
                expquery = expquery & " priority =" & Val(cmbpriority.Text) & " "
                query = query & " priority =" & Val(cmbpriority.Text) & " "
                cntquery = cntquery & " priority =" & Val(cmbpriority.Text) & " "
                flag = True
            End If
            ' Takes everything after the first "where": the conditions only, since order by is
            ' appended afterwards. The paging buttons reuse it.
            wherepart = query.Substring(query.IndexOf("where") + 5)
            expquery = expquery & " order by AutoNo"
            query = query & " order by AutoNo"
            wherepart1 = " order by autono"
            search = True
            ' A search starts at page 1, and ReadFolder recounts totrow and totpg from the new
            ' cntquery.
            pgnum = 1
            ReadFolder()
            Panel1.Hide()
        End If
    End Sub

    Private Sub cmdfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfirst.Click
        If all Then Exit Sub
        pgnum = 1
        If search = False Then
            ' Pages with two TOPs. The inner query keeps the last totrow - (pgnum - 1) * OutCount
            ' rows by descending AutoNo, and the outer query takes the first OutCount of those in
            ' ascending order. For 2500 rows on page 2, the inner query returns rows 1001 to 2500
            ' and the outer query returns 1001 to 2000.
            query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If desc1 = False Then
                ' Search pages reuse wherepart with the same descending-inner, ascending-outer
                ' pattern.
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                ' With desc1 True the directions swap, so the page comes out in descending AutoNo.
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"
            End If
        End If
        ReadFolder()
    End Sub
    Private Sub cmdlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlast.Click
        If all Then Exit Sub
        ' On the last page the inner TOP equals the rows left over: 500 of 2500 when OutCount is
        ' 1000.
        pgnum = totpg
        If search = False Then
            query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If desc1 = False Then
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"
            End If
        End If
        ReadFolder()
    End Sub
    Private Sub cmdprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprevious.Click
        If all Then Exit Sub
        ' On page 1 the page stays 1 and the first page is reloaded.
        If pgnum > 1 Then pgnum = pgnum - 1
        If search = False Then
            query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If desc1 = False Then
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"

            End If
        End If
        ReadFolder()
    End Sub
    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        ' All shows every row on one page. Otherwise paging is clamped between 1 and totpg before
        ' the query is rebuilt.
        If all Then Exit Sub
        If pgnum < totpg Then pgnum = pgnum + 1
        If search = False Then
            ' Same two-TOP query as the first-page button, using the advanced page number.
            query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If desc1 = False Then
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & OutCount & " * from [Select top " & totrow - (pgnum - 1) * OutCount & " * from Outbox where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"

            End If
        End If
        ReadFolder()
    End Sub
    Private Sub closetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closetool1.Click
        ' Same as the Close button.
        cmdclose_Click(sender, e)
    End Sub

    Private Sub serachtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles serachtool.Click
        ' Clears the fields and opens the panel only when it is hidden; clicking while it is
        ' visible keeps the entries.
        If Panel1.Visible = False Then
            dtpfrom.Value = Now
            dtpto.Value = Now
            txtdtfrom.Clear()
            txtdtto.Clear()
            txtmobile.Clear()
            cmbchannel.Text = ""
            cmbaudio.Text = ""
            cmbpriority.Text = ""
            txtdtfrom.Focus()
            Panel1.Show()
        End If
    End Sub

    Private Sub dtpfrom_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfrom.CloseUp
        ' Copies the picked date into the text box, because the search reads the text boxes with
        ' IsDate; typed dates are accepted too.
        txtdtfrom.Text = dtpfrom.Text
    End Sub

    Private Sub dtpto_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpto.CloseUp
        txtdtto.Text = dtpto.Text
    End Sub
End Class
