' Lists rows of a call-log table from an Access database in a paged grid, and lets the user
' search, page, sort, delete, resend, reply to and export them. Load builds the default queries
' for today's rows and hands over to Activated, which refills the filter lists, works out the page
' count and calls ReadFolder. Every change of view (search, cancel, show all, paging) first
' rewrites the shared query, expquery and cntquery strings and then calls ReadFolder, which
' rebuilds the columns, rows and record labels. Export reads expquery, so it follows the last
' search. All database work goes through the shared con, com, com1 and dr.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Public Class frmSent
    ''' <summary>
    ''' Page size: list queries take at most this many rows, and it is the divisor for page numbers
    ''' and the record label.
    ''' </summary>
    Dim SentCount As Integer = 1000
    ''' <summary>The table listed, its date of today's view, and the columns and header line of its export: frmFailure sets them for fail.</summary>
    Protected tbl As String = "Success", datecol As String = "CallDttm"
    Protected expcols As String = "MobileNo,PersonName,AudioPath,Channel,ProcessByChannel,CreateddtTm,Priority,CallDttm,CallSetupDuration,CallDuration,CallComplete,Reason,Detail,DTMFEntry"
    Protected exphead As String = "Mobile No,PersonName,Audio Path,Channel,ProcessByChannel,Create Date Time,Priority,Call Date Time,Call Setup Duration,Call Duration,Call Complete,Reason,Detail,DTMFEntry"
    Dim str As String
    Dim filename As String
    Dim files() As String
    Dim a(5) As String
    Dim fls(50) As String
    Dim mobile As String
    Dim mes As String
    Dim strdttime As String
    ''' <summary>
    ''' query fills the grid, expquery feeds export and cntquery feeds the record count; each view
    ''' change rewrites all three together so they describe the same rows.
    ''' </summary>
    Dim query As String
    Dim expquery As String
    Dim cntquery As String
    Dim nquery As String
    Dim reply As String
    Dim ext As String
    Dim wherepart As String
    Dim wherepart1 As String
    Dim f As FileInfo
    Dim sr As StreamReader
    Dim i, j, k, l As Integer
    Dim count As Integer
    Dim no As Integer
    Dim cnt As Integer
    Dim count1 As Integer
    ''' <summary>
    ''' Shared by CreateColumn, which leaves it on the last header it made, and by SortRecord, which
    ''' keeps it on the header last sorted.
    ''' </summary>
    Dim col As ColumnHeader
    Dim li As ListViewItem
    Dim checkedItems As ListView.CheckedListViewItemCollection
    ''' <summary>
    ''' True while col still holds the last header made by CreateColumns rather than a sorted
    ''' column; SortRecord uses it to avoid clearing an arrow that was never set.
    ''' </summary>
    Dim first As Boolean
    Dim flag As Boolean
    ''' <summary>
    ''' search picks the filtered form of the paging queries; all turns paging off because every row
    ''' is already listed.
    ''' </summary>
    Dim search As Boolean
    Dim all As Boolean
    Dim desc1 As Boolean
    Dim o As Object
    ''' <summary>
    ''' totrow is the matching row count, pgnum the page shown (starting at 1) and totpg the page
    ''' count; ReadFolder refreshes totrow and totpg from cntquery.
    ''' </summary>
    Dim totrow As Integer
    Dim pgnum As Integer
    Dim totpg As Integer

    ''' <summary>
    ''' This runs on every activation, so the lists, the row count and the grid are reloaded with
    ''' the current query, on the page it showed.
    ''' </summary>
    Private Sub frmSent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Mono raises Activated before Load for a new MDI child; Load then runs it once the query is set.
        If query Is Nothing Then Exit Sub
        Me.WindowState = FormWindowState.Maximized
        Me.Width = ScreenW
        Me.Height = ScreenH
        FillChannel()
        FillAudioPath()
        FillReason()

        ' This counts today's rows by datecol whatever the current query is; ReadFolder then
        ' replaces totrow and totpg with the count from cntquery.
        com = New OleDbCommand("select count(*) from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' ", con)
        totrow = com.ExecuteScalar()
        ' Coming back to the form keeps the page its query shows.
        If pgnum = 0 Then pgnum = 1
        ' Rounds the page count up, so 2500 rows give 2 + 1 = 3 pages, 2000 rows give exactly 2
        ' pages and 0 rows give 0 pages.
        If totrow Mod SentCount > 0 Then
            totpg = (Math.Truncate(totrow / SentCount)) + 1
        Else
            totpg = (Math.Truncate(totrow / SentCount))
        End If
        ReadFolder()
    End Sub

    Private Sub frmSent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = ScreenW
        Me.Height = ScreenH
        all = False
        ' The default view shows today's rows by the table's date column (datecol), at most SentCount rows.
        query = "select top " & SentCount & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by AutoNo"
        ' The export query has no date condition, so exporting from the default view writes every
        ' row of the table, not only today's.
        expquery = "select " & expcols & " from " & tbl & " order by AutoNo"
        cntquery = "select count(*) from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' "
        no = -1
        ' The lists, the page count and the rows are read by Activated.
        frmSent_Activated(sender, e)
    End Sub

    Private Sub FillChannel()
        cmbchannel.Items.Clear()
        cmbchannel.Items.Add("Any")
        ' "Any" is added first, and a stored channel with that same text is skipped, so the entry
        ' appears only once.
        com = New OleDbCommand("select distinct(channel) from " & tbl & "", con)
        dr = com.ExecuteReader
        Do While dr.Read
            If dr(0).ToString <> "Any" Then
                cmbchannel.Items.Add(dr(0))
            End If
        Loop
        dr.Close()
    End Sub

    Private Sub FillAudioPath()
        cmbaudio.Items.Clear()
        ' Unlike the channel list, the audio path and reason lists get no "Any" entry, and an
        ' empty box means no condition.
        com = New OleDbCommand("select distinct(audiopath) from " & tbl & "", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbaudio.Items.Add(dr(0))
        Loop
        dr.Close()
    End Sub

    Private Sub FillReason()
        cmbreason.Items.Clear()
        com = New OleDbCommand("select distinct(reason) from " & tbl & "", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbreason.Items.Add(dr(0))
        Loop
        dr.Close()
    End Sub

    ''' <summary>
    ''' Besides adding the header, this leaves the shared col field on the new header, which
    ''' SortRecord later compares against.
    ''' </summary>
    Protected Sub CreateColumn(ByVal s As String, ByVal w As Integer)
        col = New ColumnHeader
        col.Text = s
        col.Width = w
        col.TextAlign = HorizontalAlignment.Left
        lsvsend.Columns.Add(col)
    End Sub

    ''' <summary>The list's columns, one a field of tbl after the check-box column.</summary>
    Protected Overridable Sub CreateColumns()
        CreateColumn("", 30)
        ' A width of 0 hides Auto No while its value stays at SubItems(1), where delete and resend
        ' read it; MessageID is hidden the same way.
        CreateColumn("Auto No", 0)
        CreateColumn("Mobile No", 100)
        CreateColumn("Person Name", 70)
        CreateColumn("AudioPath", 100)
        CreateColumn("Channel", 80)
        CreateColumn("ProcessChannel", 80)
        CreateColumn("CreateDateTime", 100)
        CreateColumn("Priority", 70)
        CreateColumn("CallDateTime", 100)
        CreateColumn("Duration", 70)
        CreateColumn("CallDuration", 70)
        CreateColumn("CallComplete", 70)
        CreateColumn("Reason", 70)
        CreateColumn("Detail", 70)
        CreateColumn("MessageID", 0)
        CreateColumn("DTMFEntry", 70)
    End Sub

    Private Sub ReadFolder()
        Try
            ' After Clear and CreateColumns, col points at the last header made rather than a
            ' sorted one, so this tells SortRecord not to clear its arrow.
            first = True
            lsvsend.View = View.Details
            ' Clear drops both the items and the columns, so the columns are rebuilt on every
            ' reload.
            lsvsend.Clear()
            CreateColumns()
            com = New OleDbCommand(query, con)
            dr = com.ExecuteReader
            Do While dr.Read
                li = New ListViewItem
                li.Checked = False
                ' Field i lands in subitem i+1, because subitem 0 is the item's own empty text
                ' under the checkbox column. The headers that CreateColumns makes must follow the
                ' listed table's field order.
                For i = 0 To dr.FieldCount - 1
                    ' Null or empty fields become a single space so that every row has a subitem
                    ' for every column.
                    If dr(i).ToString <> vbNullString Then
                        li.SubItems.Add(dr(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                lsvsend.Items.Add(li)
            Loop
            dr.Close()

            ' The count comes from cntquery and covers every matching row, not only the rows on
            ' this page.
            com1 = New OleDbCommand(cntquery, con)
            count1 = com1.ExecuteScalar()
            lblcnt.Text = count1 & " Records"

            totrow = count1
            ' With all set there is a single page, so the label runs from 1 to the full count.
            If all = True Then
                lblrec.Text = "1 To & " & count1
            Else
                If totrow Mod SentCount > 0 Then
                    totpg = (Math.Truncate(totrow / SentCount)) + 1
                Else
                    totpg = (Math.Truncate(totrow / SentCount))
                End If

                ' The label shows the first and last row numbers of the page; with 2500 rows, page
                ' 2 shows 1001 to 2000 and the last page, 3, shows 2001 to 2500.
                If count1 < SentCount Then
                    lblrec.Text = "1 To & " & count1
                Else
                    If pgnum = totpg Then
                        lblrec.Text = (pgnum - 1) * SentCount + 1 & " To & " & count1
                    Else
                        lblrec.Text = (pgnum - 1) * SentCount + 1 & " To & " & pgnum * SentCount
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Sorts only the rows already loaded into the grid, not the table. Clicking the same column
    ''' again flips the order, and clicking another column starts ascending.
    ''' </summary>
    Private Sub SortRecord(ByVal c As Integer)
        Dim newCol As ColumnHeader = lsvsend.Columns(c)
        Dim newOrder As SortOrder
        ' col is set by CreateColumn once columns exist, so this branch is taken only if no column
        ' has been made yet.
        If col Is Nothing Then
            newOrder = SortOrder.Ascending
        Else
            ' The arrow image key stores the current order: a column showing the up arrow flips to
            ' descending, and anything else goes ascending.
            If newCol.Equals(col) Then
                If col.ImageKey = "arrow-up.gif" Then
                    newOrder = SortOrder.Descending
                Else
                    newOrder = SortOrder.Ascending
                End If
            Else
                newOrder = SortOrder.Ascending
            End If
            ' The arrow is cleared on the previous sorted header, except on the first sort after a
            ' reload, when col is only the last-made header.
            If first = False Then
                col.ImageKey = ""
            End If
            first = False
        End If
        col = newCol
        If newOrder = SortOrder.Ascending Then
            col.ImageKey = "arrow-up.gif"
        Else
            col.ImageKey = "arrow-down.gif"
        End If
        ' ListViewComparer receives the column index and order, and Sort reorders the items with
        ' it.
        lsvsend.ListViewItemSorter = New ListViewComparer(c, newOrder)
        lsvsend.Sort()
    End Sub

    Private Sub lsvsend_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvsend.ColumnClick
        SortRecord(e.Column)
    End Sub

    Private Sub deletetool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool.Click
        DeleteRecords()
    End Sub

    Private Sub DeleteRecords()
        Try
            Dim str As String
            ' Nothing is deleted unless the user answers Yes; after deleting, the grid is reloaded
            ' with the same query and the select-all box is cleared.
            str = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If str = vbYes Then
                checkedItems = lsvsend.CheckedItems
                For Each li In checkedItems
                    ' SubItems(1) is the hidden Auto No column and SubItems(2) is Mobile No. This
                    ' holds only while select * returns AutoNo and MobileNo as the first two
                    ' fields of the listed table.
                    no = CInt(li.SubItems(1).Text)
                    mobile = li.SubItems(2).Text
                    ' A row is deleted only when both its mobile number and its auto number match
                    ' the checked item.
                    com = New OleDbCommand("delete from " & tbl & " where mobileno=? and autono=?", con)
                    com.Parameters.AddWithValue("@mobileno", mobile)
                    com.Parameters.AddWithValue("@autono", no)
                    com.ExecuteNonQuery()
                Next
                ObjMDI.StatusStrip.Items(0).Text = "Checked Records Deleted Successfully."
                ReadFolder()
                chkall.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub replytool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles replytool.Click
        ' Exactly one checked row is needed. The compose window is reused if it is still open,
        ' otherwise a new one is made as a child of the same MDI parent.
        count = lsvsend.CheckedItems.Count
        If count <> 1 Then
            MsgBox("Reply Not Allowed on Zero or more then One MobileNo.", , "Invalid Selection")
        ElseIf count = 1 Then
            If IsNothing(ObjCompose) = False Then
                If ObjCompose.IsDisposed = False Then
                    ObjCompose.Show()
                    ObjCompose.BringToFront()
                Else
                    ObjCompose = New frmCompose
                    ObjCompose.MdiParent = Me.MdiParent
                    ObjCompose.Show()
                End If
            Else
                ObjCompose = New frmCompose
                ObjCompose.MdiParent = Me.MdiParent
                ObjCompose.Show()
            End If
            mobile = lsvsend.CheckedItems(0).SubItems(2).Text
            ' Only the last 10 characters of the mobile number are kept, so a 12-character value
            ' loses its first 2.
            If mobile.Length > 10 Then
                mobile = mobile.Substring(mobile.Length - 10)
            End If
            ObjCompose.txtmobileno.Text = mobile
        End If
    End Sub

    Private Sub forwardtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles forwardtool.Click
        count = lsvsend.CheckedItems.Count
        If count <> 1 Then
            MsgBox("Reply Not Allowed on Zero or more then One MobileNo.", , "Invalid Selection")
        ElseIf count = 1 Then
            If IsNothing(ObjCompose) = False Then
                If ObjCompose.IsDisposed = False Then
                    ObjCompose.Show()
                    ObjCompose.BringToFront()
                Else
                    ObjCompose = New frmCompose
                    ObjCompose.MdiParent = Me.MdiParent
                    ObjCompose.Show()
                End If
            Else
                ObjCompose = New frmCompose
                ObjCompose.MdiParent = Me.MdiParent
                ObjCompose.Show()
            End If
            ' Forward opens the same compose window as reply but leaves the mobile number empty.
            ObjCompose.txtmobileno.Text = ""
        End If
    End Sub

    Private Sub resendtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resendtool.Click
        Try
            Dim checkedItems As ListView.CheckedListViewItemCollection = lsvsend.CheckedItems
            For Each li In checkedItems
                no = CInt(li.SubItems(1).Text)
                mobile = li.SubItems(2).Text
                ' Each checked row is read again by its auto number, so the copy takes the stored
                ' values rather than the grid text.
                com = New OleDbCommand("select * from " & tbl & " where autono=" & no, con)
                dr = com.ExecuteReader()
                If dr.Read Then
                    ' The copy gets a fresh outbox number and the current time. The listed row
                    ' stays in place.
                    no = FindNextNo("outbox")
                    ' The values are inserted by position, so their order has to match the outbox
                    ' table's columns; text fields go through SqlText and the trailing 0 fills the
                    ' last column.
                    com = New OleDbCommand("insert into outbox values(" & no & ",'" & SqlText(dr("mobileno").ToString) & "','" & SqlText(dr("personname").ToString) & "','" & Rep(dr("audiopath")) & "','" & SqlText(dr("channel").ToString) & "','" & Now & "'," & dr("priority") & ",0) ", con)
                    com.ExecuteNonQuery()
                End If
                dr.Close()
            Next
            ReadFolder()
            chkall.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub exporttool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exporttool.Click
        Try
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.ShowDialog()
            ' A cancelled dialog leaves FileName empty, so nothing is written.
            str = SaveFileDialog1.FileName
            filename = str
            If str <> "" Then
                Try
                    ' The extension after the last dot picks the writer, ignoring case; txt and
                    ' csv both go through WriteText and get the same comma-separated lines.
                    If str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Or str.Substring(str.LastIndexOf(".") + 1).ToLower = "xlsx" Then
                        WriteExcel()
                        ObjMDI.StatusStrip.Items(0).Text = tbl & " Calls Exported to Excel File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
                        WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = tbl & " Calls Exported to Text File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
                        WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = tbl & " Calls Exported to CSV File."
                    Else
                        MsgBox("Invalid File Type", , "Invalid Type")
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString & vbNewLine & ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub WriteText()
        ' StreamWriter creates or overwrites the chosen file; the header line comes first, then
        ' one line per row of expquery.
        Dim sw As New StreamWriter(filename)
        sw.WriteLine(exphead)
        com = New OleDbCommand(expquery, con)
        dr = com.ExecuteReader()
        ' The buffer is resized to the reader's field count, so it fits whatever columns expquery
        ' selects.
        ReDim a(dr.FieldCount - 1)
        Do While dr.Read
            For i = 0 To dr.FieldCount - 1
                If dr(i).ToString <> vbNullString Then
                    ' Null fields are written as empty text before CsvField formats each value.
                    a(i) = dr(i)
                Else
                    a(i) = ""
                End If
            Next
            str = CsvField(a(0))
            For i = 1 To dr.FieldCount - 1
                str = str & "," & CsvField(a(i))
            Next
            sw.WriteLine(str)
        Loop
        dr.Close()
        sw.Close()
    End Sub

    Private Sub WriteExcel()
        Dim xlApp As New Excel.ApplicationClass
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim ss, ext As String
        ' The template path is built from the startup folder with any "\bin\debug" removed
        ' (ignoring case), then Data\Dummy plus the table name, with the extension matching the
        ' chosen file.
        ss = Replace(Application.StartupPath, "\bin\debug", "", , , CompareMethod.Text)
        ext = filename.Substring(filename.LastIndexOf(".") + 1).ToLower
        If ext = "xlsx" Then
            ss = ss & "\Data\Dummy" & tbl & ".xlsx"
        Else
            ss = ss & "\Data\Dummy" & tbl & ".xls"
        End If
        Dim f As FileInfo = New FileInfo(ss)
        ' Copying the template over the chosen file (overwrite allowed) gives Excel a workbook to
        ' open and fill.
        f.CopyTo(filename, True)
        xlBook = xlApp.Workbooks.Open(filename)
        xlSheet = xlBook.ActiveSheet
        com = New OleDbCommand(expquery, con)
        dr = com.ExecuteReader()
        ' Rows start at 2, so row 1 stays as the template has it; the 14 export columns fill A to
        ' N.
        k = 2
        Do While dr.Read
            ' Chr(65) is "A", so the fields fill columns A onwards; this letter scheme cannot go past
            ' column Z.
            j = 65
            For i = 0 To dr.FieldCount - 1
                xlSheet.Range(Chr(j) & k).Value = dr(i)
                j = j + 1
            Next
            k = k + 1
        Loop
        dr.Close()
        xlBook.Save()
        xlBook.Close()
        xlApp.Quit()
        xlSheet = Nothing
        xlBook = Nothing
        xlApp = Nothing
    End Sub

    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        If chkall.Checked Then
            ' Checking or unchecking the box sets the same state on every loaded row.
            For Each li In lsvsend.Items
                li.Checked = True
            Next
        Else
            For Each li In lsvsend.Items
                li.Checked = False
            Next
        End If
    End Sub

    Private Sub lsvsend_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvsend.KeyUp
        If (e.KeyCode = Keys.Delete) Then
            DeleteRecords()
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub serachtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles serachtool.Click
        ' The fields are reset only when the panel is hidden, so pressing Search again while it is
        ' open keeps the entries.
        If Panel1.Visible = False Then
            dtpfrom.Value = Now
            dtpto.Value = Now
            txtdtfrom.Clear()
            txtdtto.Clear()
            txtmobile.Clear()
            cmbaudio.Text = ""
            cmbchannel.Text = ""
            cmbreason.Text = ""
            cmbpriority.Text = ""
            cmbcomplete.Text = ""
            txtmobile.Focus()
            Panel1.Show()
        End If
    End Sub

    Private Sub canceltool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool.Click
        all = False
        search = False
        pgnum = 1
        ' Restores the default view of today's rows on page 1, the same as cmdcancel, and hides
        ' the search panel.
        query = "select top " & SentCount & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by AutoNo"
        expquery = "select " & expcols & " from " & tbl & " order by AutoNo"
        cntquery = "select count(*) from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' "
        ReadFolder()
        Panel1.Hide()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        all = False
        search = False
        pgnum = 1
        query = "select top " & SentCount & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by AutoNo"
        expquery = "select " & expcols & " from " & tbl & " order by AutoNo"
        cntquery = "select count(*) from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' "
        ReadFolder()
        Panel1.Hide()
    End Sub

    Private Sub cmdreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreset.Click
        dtpfrom.Value = Now
        dtpto.Value = Now
        txtdtfrom.Clear()
        txtdtto.Clear()
        txtmobile.Clear()
        cmbaudio.Text = ""
        cmbchannel.Text = ""
        cmbpriority.Text = ""
        cmbreason.Text = ""
        cmbcomplete.Text = ""
    End Sub

    Private Function SqlText(ByVal s As String) As String
        ' Doubles single quotes so the text can sit inside a quoted SQL literal, for example
        ' O'Neil becomes O''Neil.
        Return Replace(s, "'", "''")
    End Function

    Private Function SqlBool(ByVal s As String) As String
        ' A trimmed, case-insensitive "true" gives True, so " TRUE " gives True, while "Yes", an
        ' empty box or anything else gives False.
        If String.Compare(Trim(s), "True", True) = 0 Then
            Return "True"
        End If
        Return "False"
    End Function

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        ' Both dates, or at least one other field, must be filled, otherwise the WHERE clause would
        ' be left empty.
        If (Not IsDate(txtdtfrom.Text) Or Not IsDate(txtdtto.Text)) And txtmobile.Text = "" And cmbaudio.Text = "" And cmbpriority.Text = "" And cmbchannel.Text = "" And cmbreason.Text = "" And cmbcomplete.Text = "" Then
            MsgBox("Enter Details for Proper Search.", , "Enter Details")
            Exit Sub
        End If
        ' flag records whether a condition is already in the WHERE clause, so later conditions are
        ' joined with " and "; desc1 is reset here to ascending paging.
        flag = False
        desc1 = False
        expquery = "select " & expcols & " from " & tbl & " where "
        ' The three queries get identical conditions; only the list query has a row limit, and
        ' only export picks its columns.
        query = "select top " & SentCount & " * from " & tbl & " where"
        cntquery = "select count(*) from " & tbl & " where"
        ' A date range is applied only when both boxes hold dates; one box alone adds no
        ' condition.
        If IsDate(txtdtfrom.Text) And IsDate(txtdtto.Text) Then
            ' One day is added to the To date because the bound is a midnight value. A To date of
            ' day D becomes midnight of D+1, so calls made later on day D are still kept. M/d/yyyy
            ' is used because Access reads # date literals month-first. This filter is on
            ' CreateddtTm, while the default view filters on the table's date column (datecol).
            expquery = expquery & " CreateddtTm between #" & Format(CDate(txtdtfrom.Text), "M/d/yyyy") & "# and  #" & Format(DateAdd(DateInterval.Day, 1, CDate(txtdtto.Text)), "M/d/yyyy") & "# "
            query = query & " CreateddtTm between #" & Format(CDate(txtdtfrom.Text), "M/d/yyyy") & "# and  #" & Format(DateAdd(DateInterval.Day, 1, CDate(txtdtto.Text)), "M/d/yyyy") & "# "
            cntquery = cntquery & " CreateddtTm between #" & Format(CDate(txtdtfrom.Text), "M/d/yyyy") & "# and  #" & Format(DateAdd(DateInterval.Day, 1, CDate(txtdtto.Text)), "M/d/yyyy") & "# "
            flag = True
        End If
        ' The mobile number matches anywhere in the stored value, because the text is wrapped in %
        ' wildcards.
        If txtmobile.Text <> "" Then
            If flag = True Then
                query = query & " and "
                expquery = expquery & " and "
                cntquery = cntquery & " and "
            End If
            expquery = expquery & " mobileno like '%" & SqlText(txtmobile.Text) & "%' "
            query = query & " mobileno like '%" & SqlText(txtmobile.Text) & "%' "
            cntquery = cntquery & " mobileno like '%" & SqlText(txtmobile.Text) & "%' "
            flag = True
        End If
        If cmbaudio.Text <> "" Then
            If flag = True Then
                query = query & " and "
                expquery = expquery & " and "
                cntquery = cntquery & " and "
            End If
            expquery = expquery & " audiopath ='" & SqlText(cmbaudio.Text) & "' "
            query = query & " audiopath ='" & SqlText(cmbaudio.Text) & "' "
            cntquery = cntquery & " audiopath ='" & SqlText(cmbaudio.Text) & "' "
            flag = True
        End If
        If cmbchannel.Text <> "" Then
            If flag = True Then
                query = query & " and "
                expquery = expquery & " and "
                cntquery = cntquery & " and "
            End If
            expquery = expquery & " channel ='" & SqlText(cmbchannel.Text) & "' "
            query = query & " channel ='" & SqlText(cmbchannel.Text) & "' "
            cntquery = cntquery & " channel ='" & SqlText(cmbchannel.Text) & "' "
            flag = True
        End If
        If cmbpriority.Text <> "" Then
            If flag = True Then
                query = query & " and "
                expquery = expquery & " and "
                cntquery = cntquery & " and "
            End If
            ' Val turns the priority text into a number, so "3x" gives 3 and text without leading
            ' digits gives 0.
            expquery = expquery & " priority =" & Val(cmbpriority.Text) & " "
            query = query & " priority =" & Val(cmbpriority.Text) & " "
            cntquery = cntquery & " priority =" & Val(cmbpriority.Text) & " "
            flag = True
        End If
        If cmbreason.Text <> "" Then
            If flag = True Then
                query = query & " and "
                expquery = expquery & " and "
                cntquery = cntquery & " and "
            End If
            expquery = expquery & " reason ='" & SqlText(cmbreason.Text) & "' "
            query = query & " reason ='" & SqlText(cmbreason.Text) & "' "
            cntquery = cntquery & " reason ='" & SqlText(cmbreason.Text) & "' "
            flag = True
        End If
        If cmbcomplete.Text <> "" Then
            If flag = True Then
                query = query & " and "
                expquery = expquery & " and "
                cntquery = cntquery & " and "
            End If
            expquery = expquery & " callcomplete =" & SqlBool(cmbcomplete.Text) & " "
            query = query & " callcomplete =" & SqlBool(cmbcomplete.Text) & " "
            cntquery = cntquery & " callcomplete =" & SqlBool(cmbcomplete.Text) & " "
            flag = True
        End If
        ' The text after the first "where" is saved before the ORDER BY is added, so the paging
        ' buttons can rebuild the same filter inside their subquery.
        wherepart = query.Substring(query.IndexOf("where") + 5)
        expquery = expquery & " order by AutoNo"
        query = query & " order by AutoNo"
        ' wherepart1 is the sort clause that the paging queries add to both the inner and the
        ' outer select.
        wherepart1 = " order by autono"
        search = True
        pgnum = 1
        ReadFolder()
        Panel1.Hide()
    End Sub

    Private Sub alltool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alltool.Click
        ' Every row is on this one page, so the paging buttons leave it as it is.
        all = True
        search = False
        pgnum = 1
        ' Without a top limit or date condition, every row of the table is loaded at once.
        query = "select * from " & tbl & " order by AutoNo"
        expquery = "select " & expcols & " from " & tbl & " order by AutoNo"
        cntquery = "select count(*) from " & tbl & ""
        ReadFolder()
    End Sub

    Private Sub dtpfrom_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfrom.CloseUp
        ' Search reads the text box, not the picker, so a date counts only once it is picked here
        ' or typed in.
        txtdtfrom.Text = dtpfrom.Text
    End Sub

    Private Sub dtpto_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpto.CloseUp
        txtdtto.Text = dtpto.Text
    End Sub

    Private Sub cmdfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfirst.Click
        ' Paging takes the last (totrow - (pgnum-1)*SentCount) rows by descending auto number,
        ' then the lowest SentCount of those in ascending order. With 2500 rows, page 1 uses all
        ' 2500 and shows rows 1-1000, page 2 uses the last 1500 and shows 1001-2000, and page 3
        ' uses the last 500.
        If all Then Exit Sub
        pgnum = 1
        If Not search Then
            query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If Not desc1 Then
                ' The same paging scheme applied to the saved search filter; the bracketed inner
                ' select serves as the derived table t1.
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"
            End If
        End If
        ReadFolder()
    End Sub

    Private Sub cmdlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlast.Click
        If all Then Exit Sub
        ' Jumps to the last page computed by the latest ReadFolder, then builds the same paging
        ' query for that page.
        pgnum = totpg
        If Not search Then
            query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If Not desc1 Then
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"
            End If
        End If
        ReadFolder()
    End Sub

    Private Sub cmdprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprevious.Click
        If all Then Exit Sub
        ' The page number does not go below 1, so on page 1 the first page is simply reloaded.
        If pgnum > 1 Then
            pgnum = pgnum - 1
        End If
        If Not search Then
            query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If Not desc1 Then
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"
            End If
        End If
        ReadFolder()
    End Sub

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        If all Then Exit Sub
        ' The page number does not go past totpg, so on the last page the same page is reloaded.
        If pgnum < totpg Then
            pgnum = pgnum + 1
        End If
        If Not search Then
            query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where Format (" & datecol & ", 'Short Date') ='" & Now.Date & "' order by autono desc; ]. as t1 order by autono"
        Else
            If Not desc1 Then
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & " desc; ]. as t1 " & wherepart1
            Else
                query = "select top " & SentCount & " * from [Select top " & totrow - ((pgnum - 1) * SentCount) & " * from " & tbl & " where " & wherepart & wherepart1 & "; ]. as t1 " & wherepart1 & " desc"
            End If
        End If
        ReadFolder()
    End Sub

    Private Sub closetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closetool1.Click
        ' Closing from the toolbar goes through cmdclose_Click, so both ways close the form the
        ' same way.
        cmdclose_Click(sender, e)
    End Sub
End Class
