''' <summary>
''' Maintains contact groups: it lists groupmaster rows in lsvgroup, lets the user add or delete a
''' group, and shows the selected group's active contacts in lsvcontact. Import and export move
''' contacts between contactmaster and either workbooks (through Excel interop) or comma-separated
''' .txt/.csv files, and TransferFile lets other forms reach the same routines. Form fields such as
''' filename, group, str and the array a carry state from a click handler into ReadText, ReadExcel,
''' WriteText and WriteExcel, so filename and group must be set before any of those runs. The
''' toolbar alternates between a browse state (EnableButton with DisableText) and an edit state
''' (DisableButton with EnableText). RefreshForm runs on Load and again on each Activated event,
''' resetting the buttons and reloading the lists.
''' </summary>
Public Class frmGroup
    ''' <summary>
    ''' These are shared counters rather than locals, so FillList, the read routines and the write
    ''' routines all reuse the same i, j and k.
    ''' </summary>
    Dim i, j, k, count, rec As Integer
    Dim col As ColumnHeader
    Dim li As ListViewItem
    Dim exist As Boolean
    Dim gr, group, query As String
    ''' <summary>
    ''' Eleven slots; the import and export routines use only indexes 0 to 2, but ReadText replaces
    ''' the array through Split.
    ''' </summary>
    Dim a(10) As String
    Dim str, filename, ans As String

    ''' <summary>
    ''' Browse state. lsvgroup_SelectedIndexChanged reads savetool1.Enabled to tell which state is
    ''' current.
    ''' </summary>
    Private Sub EnableButton()
        addtool1.Enabled = True
        savetool1.Enabled = False
        deletetool1.Enabled = True
        canceltool1.Enabled = False
    End Sub

    ''' <summary>
    ''' Edit state, the exact inverse of EnableButton.
    ''' </summary>
    Private Sub DisableButton()
        addtool1.Enabled = False
        savetool1.Enabled = True
        deletetool1.Enabled = False
        canceltool1.Enabled = True
    End Sub

    Private Sub EnableText()
        txtgroup.Enabled = True
    End Sub

    Private Sub DisableText()
        txtgroup.Enabled = False
    End Sub

    Private Sub ClearFields()
        txtgroup.Clear()
    End Sub

    ''' <summary>
    ''' Reselecting the first group inside FillList raises SelectedIndexChanged while Save is
    ''' disabled, so the contact list reloads as well.
    ''' </summary>
    Public Sub RefreshForm()
        Try
            EnableButton()
            DisableText()
            ClearFields()
            FillList(lsvgroup, "select * from groupmaster order by groupname")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds any list view from a query: one 200-pixel column per result field, titled with the
    ''' field name, then one row per record with field 0 as item text and the rest as subitems.
    ''' Errors go to a message box instead of propagating.
    ''' </summary>
    Private Sub FillList(ByVal lsv As ListView, ByVal query As String)
        Try
            lsv.View = Windows.Forms.View.Details
            ' Clear drops the columns as well as the items, so each query's columns replace the
            ' previous ones.
            lsv.Clear()
            com = New OleDb.OleDbCommand(query, con)
            dr = com.ExecuteReader
            For i = 0 To dr.FieldCount - 1
                col = New ColumnHeader
                col.Text = dr.GetName(i)
                col.Width = 200
                col.TextAlign = HorizontalAlignment.Left
                lsv.Columns.Add(col)
            Next
            While dr.Read()
                li = New ListViewItem
                li.Text = dr(0)
                For i = 1 To dr.FieldCount - 1
                    ' DBNull.ToString gives an empty string, which VB treats as equal to Nothing,
                    ' so null fields become a single-space subitem.
                    If dr(i).ToString <> Nothing Then
                        li.SubItems.Add(dr(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                lsv.Items.Add(li)
            End While
            dr.Close()
            ' Only the group list updates the MDI button caption: three groups give "Groups (3)",
            ' none gives "Groups".
            If lsv Is lsvgroup Then
                count = lsvgroup.Items.Count
                If count <> 0 Then
                    ObjMDI.cmdgroup.Text = "Groups (" & count & ")"
                    ' This selection fires SelectedIndexChanged, which loads the first group's
                    ' contacts.
                    lsvgroup.Items(0).Selected = True
                Else
                    ObjMDI.cmdgroup.Text = "Groups"
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub lsvgroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvgroup.SelectedIndexChanged
        ' Ignored in the edit state, so a selection change cannot overwrite the name being typed.
        If savetool1.Enabled = False Then
            If lsvgroup.SelectedItems.Count <> 0 Then
                gr = lsvgroup.SelectedItems.Item(0).Text
                txtgroup.Text = lsvgroup.SelectedItems.Item(0).Text
                ' Only active contacts are shown, ordered by first name; the group name passes
                ' through Rep before being quoted.
                query = "select FirstName,LastName,MobileNo from contactmaster where groupname='" & Rep(gr) & "' and active=True order by firstname "
                FillList(lsvcontact, query)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Running on every activation returns the form to browse mode and discards any unsaved name.
    ''' </summary>
    Private Sub frmGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Maximized
        RefreshForm()
    End Sub

    Private Sub frmGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshForm()
    End Sub

    ''' <summary>
    ''' Only sets exist to True and never resets it, so the caller must set exist to False first.
    ''' </summary>
    Private Sub CheckAlready()
        com = New OleDb.OleDbCommand("select * from groupmaster where groupname='" & Rep(txtgroup.Text) & "' ", con)
        dr = com.ExecuteReader
        If dr.Read() Then
            MsgBox("Group already Exist.", , "Exist")
            exist = True
        End If
        dr.Close()
    End Sub

    Private Sub txtgroup_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtgroup.Validated
        ' Normalises the case of the entry, so "sales team" becomes "Sales Team".
        txtgroup.Text = StrConv(txtgroup.Text, VbStrConv.ProperCase)
    End Sub

    Private Sub addtool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addtool1.Click
        EnableText()
        DisableButton()
        ClearFields()
        txtgroup.Focus()
    End Sub

    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            If txtgroup.Text = "" Then
                MsgBox("Please Enter Group Name.", MsgBoxStyle.Information, "Cann't Empty")
                txtgroup.Focus()
                Exit Sub
            End If
            ' exist is a form field that still holds the result of the last check, so it is reset
            ' before CheckAlready.
            exist = False
            CheckAlready()
            If exist = False Then
                ' Values are positional: the group name, then 0 for the table's second column.
                com = New OleDb.OleDbCommand("insert into groupmaster values('" & Rep(txtgroup.Text) & "',0)", con)
                com.ExecuteNonQuery()
            Else
                txtgroup.Focus()
                Exit Sub
            End If
            ClearFields()
            EnableButton()
            DisableText()
            FillList(lsvgroup, "select * from groupmaster order by groupname")
            ToolStrip1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub deletetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        Try
            If txtgroup.Text <> "" Then
                ' The DialogResult is stored as a string and compared with vbYes; this works
                ' because DialogResult.Yes and vbYes share the same value.
                Dim str As String = MessageBox.Show("Really  want to Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If str = vbYes Then
                    com = New OleDb.OleDbCommand("delete from groupmaster where groupname='" & Rep(txtgroup.Text) & "'  ", con)
                    com.ExecuteNonQuery()
                    ' Contacts of the deleted group are kept, but their groupname is blanked, so
                    ' they no longer belong to any group.
                    com = New OleDb.OleDbCommand("update contactmaster set groupname='' where groupname='" & Rep(txtgroup.Text) & "' ", con)
                    com.ExecuteNonQuery()
                    FillList(lsvgroup, "select * from groupmaster order by groupname")
                    ClearFields()
                    ObjMDI.StatusStrip.Items(0).Text = "Record Deleted Successfully."
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub canceltool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ClearFields()
        DisableText()
        EnableButton()
        ' Moving focus to the label takes it off the now-disabled text box.
        Label1.Focus()
    End Sub

    ''' <summary>
    ''' Import needs exactly one selected group. Cancelling the dialog leaves FileName empty, so
    ''' nothing is imported.
    ''' </summary>
    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click
        If lsvgroup.SelectedItems.Count = 1 Then
            group = lsvgroup.SelectedItems.Item(0).Text
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            OpenFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            str = OpenFileDialog1.FileName
            filename = str
            If str <> "" Then
                Try
                    ' The extension is the text after the last dot, lowercased, so "List.XLSX"
                    ' yields "xlsx".
                    If str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Or str.Substring(str.LastIndexOf(".") + 1).ToLower = "xlsx" Then
                        Call ReadExcel()
                        ObjMDI.StatusStrip.Items(0).Text = "Contacts Imported from Excel File of Selected Group."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
                        Call ReadText()
                        ObjMDI.StatusStrip.Items(0).Text = "Contacts Imported from Text File of Selected Group."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
                        ' CSV and text files share ReadText because both are split on commas.
                        Call ReadText()
                        ObjMDI.StatusStrip.Items(0).Text = "Contacts Imported from CSV File of Selected Group."
                    Else
                        MsgBox("Invalid File Type", , "Invalid Type")
                    End If
                    ' Counts for every group are recomputed after any attempt, including an
                    ' invalid file type, and RefreshForm then reloads the list.
                    CountContacts()
                    RefreshForm()
                Catch ex As Exception
                    MsgBox(ex.ToString & vbCrLf & ex.Message)
                End Try
            End If
        Else
            MsgBox("Please Select Group,then Import Contacts of that group.", , "Select Group")
        End If
    End Sub

    ''' <summary>Sets every group's noofcontact to the count of its active contacts.</summary>
    Friend Shared Sub CountContacts()
        ' The outer loop keeps dr1 open over groupmaster while com2 runs a count and then an
        ' update for each row. For example, a group with four active contacts gets noofcontact set
        ' to "4".
        Dim gr As String, rec As Integer
        com1 = New OleDb.OleDbCommand("select * from groupmaster", con)
        dr1 = com1.ExecuteReader
        While dr1.Read
            gr = dr1("groupname")
            com2 = New OleDb.OleDbCommand("select count(*) from contactmaster where groupname='" & Rep(gr) & "' and active=True", con)
            rec = com2.ExecuteScalar()
            com2 = New OleDb.OleDbCommand("update groupmaster set noofcontact='" & Val(rec) & "' where groupname='" & Rep(gr) & "' ", con)
            com2.ExecuteNonQuery()
        End While
        dr1.Close()
    End Sub

    ''' <summary>
    ''' Imports the contacts of file into group grp, or exports grp's contacts to file (every contact when grp
    ''' is Nothing): Excel for .xls and .xlsx, text otherwise. frmContact's Import and Export run through here.
    ''' </summary>
    Friend Sub TransferFile(ByVal file As String, ByVal grp As String, ByVal import As Boolean)
        filename = file
        group = grp
        ' Unlike the click handlers, any extension other than xls or xlsx goes through the text
        ' routines here.
        Dim ext As String = LCase(file.Substring(file.LastIndexOf(".") + 1))
        If ext = "xls" Or ext = "xlsx" Then
            If import Then ReadExcel() Else WriteExcel()
        ElseIf import Then
            ReadText()
        Else
            WriteText()
        End If
    End Sub

    Private Sub ReadText()
        ' The first ReadLine discards the header row before the data loop starts.
        Dim file_reader As IO.StreamReader = New IO.StreamReader(filename)
        Try
            file_reader.ReadLine() '//for read columns name
            While file_reader.EndOfStream = False
                str = file_reader.ReadLine()
                ' A line such as "Ann,Lee,98765" fills a(0) to a(2). A line with fewer than three
                ' fields throws, the Catch reports it, and the rest of the file is skipped while
                ' rows already inserted stay.
                a = str.Split(",")
                ' Values are positional: first name, last name, mobile number, group, then active
                ' set to True.
                com = New OleDb.OleDbCommand("insert into contactmaster values('" & Rep(a(0)) & "','" & Rep(a(1)) & "','" & Rep(a(2)) & "','" & Rep(group) & "',True)", con)
                com.ExecuteNonQuery()
            End While
        Catch ex As Exception
            MsgBox(ex.ToString & vbCrLf & ex.Message)
        Finally
            file_reader.Close()
        End Try
        ' Split left a sized to the last line read; the other routines fill a(0) to a(2).
        ReDim a(10)
    End Sub

    ''' <summary>
    ''' Reads the worksheet named "Sheet1" from row 2, since row 1 is a header, taking columns A to
    ''' C. There is no Catch, so errors reach the caller after the Finally block runs.
    ''' </summary>
    Private Sub ReadExcel()
        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Dim xlbook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            xlbook = xlapp.Workbooks.Open(filename)
            xlsheet = xlbook.Worksheets("Sheet1")
            k = 2
            ' The loop stops at the first row whose column A is empty, so a blank row in mid-sheet
            ' ends the import.
            While xlsheet.Range("A" & k).Value <> Nothing
                ' Chr(65) is "A", so on row 2 the loop with i from 1 to 3 reads A2, B2 and C2 into
                ' a(0) to a(2).
                j = 65
                For i = 1 To 3
                    If (xlsheet.Range("" & Chr(j) & k).Value <> Nothing) Then
                        a(i - 1) = xlsheet.Range("" & Chr(j) & k).Value
                    Else
                        ' Empty cells become empty strings so that the insert still gets three
                        ' values.
                        a(i - 1) = ""
                    End If
                    j = j + 1
                Next
                ' k advances before the insert, ready for the next row.
                k = k + 1
                com = New OleDb.OleDbCommand("insert into contactmaster values('" & Rep(a(0)) & "','" & Rep(a(1)) & "','" & Rep(a(2)) & "','" & Rep(group) & "',True)", con)
                com.ExecuteNonQuery()
            End While
        Finally
            ' Runs on an error too, so no Excel is left running with the workbook open.
            If xlbook IsNot Nothing Then xlbook.Close()
            xlapp.Quit()
        End Try
        xlsheet = Nothing
        xlbook = Nothing
        xlapp = Nothing
    End Sub

    ''' <summary>
    ''' Export mirrors import, but it does not recompute counts because contactmaster is only read.
    ''' </summary>
    Private Sub cmdexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexport.Click
        If lsvgroup.SelectedItems.Count = 1 Then
            group = lsvgroup.SelectedItems.Item(0).Text
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.ShowDialog()
            str = SaveFileDialog1.FileName
            filename = str
            If str <> "" Then
                Try
                    If str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Or str.Substring(str.LastIndexOf(".") + 1).ToLower = "xlsx" Then
                        Call WriteExcel()
                        ObjMDI.StatusStrip.Items(0).Text = "Contacts Exported to Excel File of Selected Group."
                        RefreshForm()
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
                        Call WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = "Contacts Exported to Text File of Selected Group."
                        RefreshForm()
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
                        Call WriteText()
                        ObjMDI.StatusStrip.Items(0).Text = "Contacts Exported to CSV File of Selected Group."
                        RefreshForm()
                    Else
                        MsgBox("Invalid File Type", , "Invalid Type")
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString & vbCrLf & ex.Message)
                End Try
            End If
        Else
            MsgBox("Please Select Group,then Export Contacts of that group.", , "Select Group")
        End If
    End Sub

    ''' <summary>
    ''' Writes a header line, then one comma-joined line per contact, in the same layout ReadText
    ''' expects.
    ''' </summary>
    Private Sub WriteText()
        Dim file_writer As IO.StreamWriter = New IO.StreamWriter(filename)
        file_writer.WriteLine("First Name,Last Name,Mobile No")
        ' When group is Nothing the where clause is left out and every contact is exported. Either
        ' way, inactive contacts are included.
        com = New OleDb.OleDbCommand("select FirstName,LastName,MobileNo from contactmaster" & If(group Is Nothing, "", " where groupname='" & Rep(group) & "'") & " order by firstname", con)
        dr = com.ExecuteReader
        Do While dr.Read()
            For i = 0 To dr.FieldCount - 1
                ' Null fields become empty strings, so a missing last name still leaves its comma.
                If dr(i).ToString <> Nothing Then
                    a(i) = dr.Item(i)
                Else
                    a(i) = ""
                End If
            Next
            ' "Ann", "Lee" and "98765" are joined into "Ann,Lee,98765".
            str = a(0)
            For i = 1 To dr.FieldCount - 1
                str = str & "," & a(i)
            Next
            file_writer.WriteLine(str)
        Loop
        dr.Close()
        file_writer.Close()
    End Sub

    ''' <summary>
    ''' Copies a template workbook over the target file, then fills rows from row 2 in columns A to
    ''' C and saves.
    ''' </summary>
    Private Sub WriteExcel()
        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Dim xlbook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet
        ' Removing "\bin\debug" without regard to case turns "C:\App\bin\Debug" into "C:\App",
        ' where the Data folder is looked up.
        Dim path As String = Replace(Application.StartupPath, "\bin\debug", "", Compare:=CompareMethod.Text)
        Dim type As String = filename.Substring(filename.LastIndexOf(".") + 1).ToLower
        ' The template's format follows the chosen extension, so .xls output starts from an .xls
        ' template.
        If type = "xlsx" Then
            path = path & "\Data\DummyGroup.xlsx"
        Else
            path = path & "\Data\DummyGroup.xls"
        End If
        Dim fileinfo As IO.FileInfo = New IO.FileInfo(path)
        ' Overwrite is True, so an existing file at the chosen path is replaced by the template.
        fileinfo.CopyTo(filename, True)
        Try
            xlbook = xlapp.Workbooks.Open(filename)
            xlsheet = xlbook.ActiveSheet
            com = New OleDb.OleDbCommand("select FirstName,LastName,MobileNo from contactmaster" & If(group Is Nothing, "", " where groupname='" & Rep(group) & "'") & " order by firstname", con)
            dr = com.ExecuteReader
            ' Row 1 keeps the template's header; data starts at row 2.
            k = 2
            While dr.Read()
                j = 65
                For i = 0 To 2
                    ' Columns A, B and C receive the first name, last name and mobile number in
                    ' turn.
                    xlsheet.Range("" & Chr(j) & k).Value = dr(i)
                    j = j + 1
                Next
                k = k + 1
            End While
            xlbook.Save()
        Finally
            ' Runs on an error too, so no reader stays open and no Excel is left running.
            If dr IsNot Nothing Then dr.Close()
            If xlbook IsNot Nothing Then xlbook.Close()
            xlapp.Quit()
        End Try
        xlsheet = Nothing
        xlbook = Nothing
        xlapp = Nothing
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

End Class
