' Shows the rows of the Schedule table in a checkable list view, lets the user sort by clicking a
' column header, and changes rows. The changes are deleting checked or processed calls and moving
' checked calls between UnProcessed and Pause. Each change ends by calling ReadFolder, which
' rebuilds the columns and items from the table and shows the row count on the schedule button of
' ObjMDI. Export writes the same table in autono order, either as comma-separated text or into a
' copied template workbook through Excel interop. The handlers share class-level fields such as
' li, str, mobile and i, so a value in one of them holds only until the next handler sets it.
Imports System
Imports System.IO
Public Class frmSchedule
    Dim str, filename As String
    Dim files() As String
    ''' <summary>
    ''' a has slots 0 to 7 for WriteText, and mobile, strdt and strtime hold values taken from the
    ''' checked row being handled.
    ''' </summary>
    Dim a(7) As String, mobile, mes, strdt, strtime As String
    Dim f As FileInfo
    Dim sr As StreamReader
    Dim i, j, k, l, count As Integer
    ''' <summary>
    ''' col is reused: CreateColumn sets it to each new header, and SortRecord then treats it as the
    ''' last sorted header.
    ''' </summary>
    Dim col As ColumnHeader
    Dim li As ListViewItem
    Dim checkedItems As ListView.CheckedListViewItemCollection
    ''' <summary>
    ''' Each ReadFolder sets first to True, and the next sort clears it. The first sort after a
    ''' rebuild therefore leaves Me.col's ImageKey alone, because Me.col is then the Status header
    ''' that CreateColumn made last.
    ''' </summary>
    Dim first As Boolean

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the list is reloaded from the table
    ''' then as well, and any check marks are lost.
    ''' </summary>
    Private Sub frmSchedule_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
        ReadFolder()
    End Sub
    Private Sub frmSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadFolder()
    End Sub
    ''' <summary>
    ''' A width of 0, as used for Auto No, keeps the column in the list but hides it.
    ''' </summary>
    Private Sub CreateColumn(ByVal s As String, ByVal w As Integer)

        col = New ColumnHeader()
        col.Text = s
        col.Width = w
        col.TextAlign = HorizontalAlignment.Left
        lsvschedule.Columns.Add(col)

    End Sub
    Private Sub ReadFolder()
        Try
            first = True
            lsvschedule.View = View.Details
            ' Clear removes both items and columns, so the headers must be re-added on every
            ' rebuild.
            lsvschedule.Clear()
            CreateColumn("", 30)
            CreateColumn("Auto No", 0)
            CreateColumn("Mobile No", 100)
            CreateColumn("Person Name", 100)
            CreateColumn("AudioPath", 200)
            CreateColumn("Channel", 80)
            CreateColumn("Priority", 70)
            CreateColumn("Schedule Date", 115)
            CreateColumn("Schedule Time", 115)
            CreateColumn("Status", 100)

            com = New OleDb.OleDbCommand("select * from Schedule order by autono", con)
            dr = com.ExecuteReader
            While dr.Read()
                ' Each item's own text is empty and sits under the check column, so table field n
                ' lands in SubItems(n+1). The handlers below rely on SubItems 1, 2, 7 and 8 being
                ' autono, mobile number, date and time, which holds only while select * returns
                ' the fields in the header order.
                li = New ListViewItem()
                li.Checked = False
                For i = 0 To dr.FieldCount - 1
                    ' A null field gives an empty string from ToString, and VB treats an empty
                    ' string as equal to Nothing, so null or empty fields are shown as a single
                    ' space.
                    If dr.Item(i).ToString <> Nothing Then
                        li.SubItems.Add(dr.Item(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                lsvschedule.Items.Add(li)
            End While
            dr.Close()
            ' For example, 12 rows give "Schedule (12)" and no rows give plain "Schedule".
            count = lsvschedule.Items.Count
            If count <> 0 Then
                ObjMDI.cmdschedule.Text = "Schedule (" & count & ")"
            Else
                ObjMDI.cmdschedule.Text = "Schedule"
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    ''' <summary>
    ''' The arrow ImageKey on the last header is the only record of its current order. Clicking
    ''' Priority twice sorts ascending and then descending, while clicking a different header always
    ''' starts ascending.
    ''' </summary>
    Private Sub SortRecord(ByVal col As Integer)
        Dim newheader As ColumnHeader = lsvschedule.Columns(col)
        Dim order As SortOrder
        If Me.col Is Nothing Then
            order = SortOrder.Ascending
        Else
            If newheader.Equals(Me.col) Then

                ' User has clicked the same column as last
                ' time -- toggle the sort order.

                If Me.col.ImageKey = "arrow-up.gif" Then

                    ' Was ascending -- make it descending.

                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending

                End If

            Else

                ' New column -- use ascending.
                order = SortOrder.Ascending
            End If

            ' Don't display the old column as sorted.
            If Not first Then Me.col.ImageKey = ""
            first = False
        End If

        ' Me.col is kept so that the next click can tell whether the same header was clicked
        ' again.
        Me.col = newheader

        ' Display the new sort order.
        If order = SortOrder.Ascending Then
            Me.col.ImageKey = "arrow-up.gif"
        Else
            Me.col.ImageKey = "arrow-down.gif"
        End If

        ' Create a comparer.
        lsvschedule.ListViewItemSorter = New ListViewComparer(col, _
            order)

        ' Sort.
        lsvschedule.Sort()
    End Sub
    
    Private Sub lsvschedule_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvschedule.ColumnClick
        ' Sort the items according to the column that was clicked.
        SortRecord(e.Column)
    End Sub
    Private Sub deletetool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles deletetool.Click
        DeleteRecords()
    End Sub
    Private Sub DeleteRecords()
        Try
            Dim button As String
            Dim autono As String
            ' OleDb binds parameters by the position of each ? mark, so the AddWithValue order
            ' must match the query and the names are not used.
            button = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If button = vbYes Then
                checkedItems = lsvschedule.CheckedItems
                For Each li In checkedItems
                    ' A row is matched on both the hidden autono and the mobile number. Autono
                    ' text that CLng cannot convert raises an error, which ends in the Catch.
                    autono = li.SubItems(1).Text
                    mobile = li.SubItems(2).Text
                    com = New OleDb.OleDbCommand("delete from schedule where mobileno=? and autono=? ", con)
                    com.Parameters.AddWithValue("@mobileno", mobile)
                    com.Parameters.AddWithValue("@autono", CLng(autono))
                    com.ExecuteNonQuery()
                Next
                ObjMDI.StatusStrip.Items(0).Text = "Checked Records Deleted Successfully."
                ' The rebuild shows the remaining rows and refreshes the count. Unchecking chkall
                ' then runs its handler, which unchecks every item.
                ReadFolder()
                chkall.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    
    ''' <summary>
    ''' The current status is read back from the table for each checked row, and only a row still
    ''' UnProcessed is set to Pause. Processed or already paused rows are left unchanged.
    ''' </summary>
    Private Sub pausetool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pausetool.Click
        Dim checkedItems As ListView.CheckedListViewItemCollection = lsvschedule.CheckedItems
        For Each li In checkedItems
            mobile = li.SubItems(2).Text
            strdt = li.SubItems(7).Text
            strtime = li.SubItems(8).Text
            ' A row without a date and time cannot be matched, so it is left as it is.
            If Not IsDate(strdt) Or Not IsDate(strtime) Then Continue For
            com1 = New OleDb.OleDbCommand("select status from schedule where mobileno=? and scheduledate like ? and scheduletime like ? ", con)
            com1.Parameters.AddWithValue("@mobileno", mobile)
            ' The date and time text from the list is passed as DateTime values through CDate.
            com1.Parameters.AddWithValue("@scheduledate", CDate(strdt))
            com1.Parameters.AddWithValue("@scheduletime", CDate(strtime))
            dr1 = com1.ExecuteReader()
            If dr1.Read() AndAlso dr1("status") = "UnProcessed" Then
                com = New OleDb.OleDbCommand("update schedule set status='Pause' where mobileno=? and scheduledate like ? and scheduletime like ? ", con)
                com.Parameters.AddWithValue("@mobileno", mobile)
                com.Parameters.AddWithValue("@scheduledate", CDate(strdt))
                com.Parameters.AddWithValue("@scheduletime", CDate(strtime))
                com.ExecuteNonQuery()
            End If
            ' The reader is closed at the end of each pass so the next checked row can open its
            ' own.
            dr1.Close()
        Next
        ReadFolder()
        chkall.Checked = False
    End Sub

    ''' <summary>
    ''' This mirrors pause: only a row whose stored status is Pause goes back to UnProcessed, so
    ''' this button never requeues a Processed call.
    ''' </summary>
    Private Sub resumetool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resumetool.Click
        Dim checkedItems As ListView.CheckedListViewItemCollection = lsvschedule.CheckedItems
        For Each li In checkedItems
            mobile = li.SubItems(2).Text
            strdt = li.SubItems(7).Text
            strtime = li.SubItems(8).Text
            ' A row without a date and time cannot be matched, so it is left as it is.
            If Not IsDate(strdt) Or Not IsDate(strtime) Then Continue For
            com1 = New OleDb.OleDbCommand("select status from schedule where mobileno=? and scheduledate like ? and scheduletime like ? ", con)
            com1.Parameters.AddWithValue("@mobileno", mobile)
            com1.Parameters.AddWithValue("@scheduledate", CDate(strdt))
            com1.Parameters.AddWithValue("@scheduletime", CDate(strtime))
            dr1 = com1.ExecuteReader()
            If dr1.Read() AndAlso dr1("status") = "Pause" Then
                com = New OleDb.OleDbCommand("update schedule set status='UnProcessed' where mobileno=? and scheduledate like ? and scheduletime like ? ", con)
                com.Parameters.AddWithValue("@mobileno", mobile)
                com.Parameters.AddWithValue("@scheduledate", CDate(strdt))
                com.Parameters.AddWithValue("@scheduletime", CDate(strtime))
                com.ExecuteNonQuery()
            End If
            dr1.Close()
        Next

        ReadFolder()
        chkall.Checked = False
    End Sub

    Private Sub exporttool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exporttool.Click
        Try
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.ShowDialog()
            ' If the dialog is cancelled, FileName stays empty and nothing is written. filename
            ' keeps the chosen path because WriteText and WriteExcel read it instead of taking a
            ' parameter.
            str = SaveFileDialog1.FileName
            filename = str
            If str <> "" Then
                Try
                    ' The type is the text after the last dot, lowercased, so "Calls.XLSX" gives
                    ' "xlsx" and goes to Excel. Both "csv" and "txt" go to WriteText, which writes
                    ' comma-separated lines either way.
                    If str.Substring(str.LastIndexOf(".") + 1).ToLower() = "xls" Or str.Substring(str.LastIndexOf(".") + 1).ToLower() = "xlsx" Then
                        WriteExcel()
                        ObjMDI.StatusStrip.Items(0).Text = "Scheduled Calls Details Exported to Excel File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
                        WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = "Scheduled Calls Details Exported to Text File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
                        WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = "Scheduled Calls Details Exported to CSV File."
                    Else
                        MsgBox("Invalid File Type", , "Invalid Type")
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString & vbCrLf & ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub WriteText()
        ' This StreamWriter constructor overwrites an existing file rather than appending to it.
        Dim objWriter As New System.IO.StreamWriter(filename)
        ' The header line names the same eight columns, in the same order, as the select below.
        objWriter.WriteLine("Mobile No,Person Name,AudioPath,Channel,Priority,Schedule Date,Schedule Time,Status")
        com = New OleDb.OleDbCommand("select MobileNo,PersonName,AudioPath,Channel,Priority,ScheduleDate,ScheduleTime,Status from schedule order by autono", con)
        dr = com.ExecuteReader
        While dr.Read()
            For i = 0 To dr.FieldCount - 1
                If dr.Item(i).ToString <> Nothing Then

                    ' a has eight slots, one for each selected column. A value holding a comma is
                    ' written in quotes.
                    a(i) = dr.Item(i)
                Else
                    a(i) = ""
                End If
            Next
            ' Fields are joined with commas, so the values x, y and z give "x,y,z".
            str = CsvField(a(0))
            For i = 1 To dr.FieldCount - 1
                str = str & "," & CsvField(a(i))
            Next
            objWriter.WriteLine(str)
        End While
        dr.Close()
        objWriter.Close()
    End Sub
    Private Sub WriteExcel()
        Dim MyExcel As New Microsoft.Office.Interop.Excel.Application
        Dim filetype As String
        Dim objbook As Microsoft.Office.Interop.Excel.Workbook
        Dim objsheet As Microsoft.Office.Interop.Excel.Worksheet
        ' "\bin\debug" is removed from the startup path without regard to case, so a run from
        ' C:\App\bin\Debug takes its template from C:\App\Data.
        Dim df As String = Replace(System.Windows.Forms.Application.StartupPath, "\bin\debug", "", 1, -1, CompareMethod.Text)
        filetype = filename.Substring(filename.LastIndexOf(".") + 1).ToLower()
        If filetype = "xlsx" Then
            df = df & "\Data\DummySchedule.xlsx"
        Else
            df = df & "\Data\DummySchedule.xls"
        End If
        Dim fi As New System.IO.FileInfo(df)
        ' The template is copied over the chosen file with overwrite set, and that copy is the
        ' workbook that is opened and filled.
        fi.CopyTo(filename, True)
        objbook = MyExcel.Workbooks.Open(filename)
        objsheet = objbook.ActiveSheet()
        com = New OleDb.OleDbCommand("select MobileNo,PersonName,AudioPath,Channel,Priority,ScheduleDate,ScheduleTime,Status from schedule order by autono", con)
        dr = com.ExecuteReader
        ' Rows start at 2, leaving row 1 to the template. j starts at 65, which Chr turns into
        ' "A", so the eight fields fill columns A to H, for example A2:H2 for the first record.
        k = 2
        While dr.Read()
            j = 65
            For i = 0 To 7
                objsheet.Range(Chr(j) & k).Value = dr.Item(i)
                j = j + 1
            Next
            k = k + 1
        End While
        dr.Close()
        ' Save writes into the copied file, and Quit ends the Excel instance that this method
        ' started.
        objbook.Save()
        objbook.Close()
        MyExcel.Quit()
        objsheet = Nothing
        objbook = Nothing
        MyExcel = Nothing

    End Sub
    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        If chkall.Checked = True Then
            ' Every item is set to match the check box, so "check all" also unchecks everything
            ' when it is cleared.
            For Each li In lsvschedule.Items()
                li.Checked = True
            Next
        Else
            For Each li In lsvschedule.Items()
                li.Checked = False
            Next
        End If
    End Sub

    Private Sub lsvschedule_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvschedule.KeyUp
        ' The Delete key runs the same confirm-and-delete path as the toolbar button.
        If e.KeyCode = Keys.Delete Then
            DeleteRecords()
        End If
    End Sub

    Private Sub deleteprocesstool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteprocesstool.Click
        Try
            Dim button As String
            Dim ua As String
            button = MessageBox.Show("Really  want to Delete Processed Calls?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If button = vbYes Then

                ' This removes every row whose status is Processed, whether it is checked or not.
                com = New OleDb.OleDbCommand("delete from schedule where status='Processed' ", con)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "Processed Calls Deleted Successfully."
                ReadFolder()
                chkall.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
End Class
