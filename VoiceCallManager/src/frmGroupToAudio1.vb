Imports System.Data.OleDb
Imports System.IO

Public Class frmGroupToAudio1
  Dim i, j, k, count, rec, dno As Integer
  Dim col As ColumnHeader
  Dim li As ListViewItem
  ''' <summary>
  ''' Holds "Add", "Edit" or "" and is set by the add and edit buttons and cleared after a save;
  ''' savetool1_Click updates the existing row only when it is "Edit" and inserts a new one for any
  ''' other value.
  ''' </summary>
  Dim context As String
  ''' <summary>
  ''' exist is set to True only by CheckAlready, so savetool1_Click resets it to False before each
  ''' check.
  ''' </summary>
  Dim exist, active As Boolean
  ''' <summary>
  ''' FillList sets this to True after rebuilding the columns so that SortRecord skips clearing an
  ''' arrow on the first sort after a reload.
  ''' </summary>
  Dim first As Boolean
  Dim gr, audiofile As String
  Dim a(10) As String
  ''' <summary>
  ''' str is scratch space shared by the file dialogs and WriteText, while filename keeps the chosen
  ''' export path for WriteText and WriteExcel to read.
  ''' </summary>
  Dim str, filename As String
  Dim ans As String
  Dim excelf As String
  Dim strvoice As String
  ''' <summary>
  ''' Created in the Load handler before FillVoiceList runs, because that method enumerates its
  ''' voices; savetool1_Click reuses this one instance for every synthesis.
  ''' </summary>
  Dim Svoice As SpeechLib.SpVoice
  ''' <summary>The table of this screen's rows; frmGroupToAudio shows groupaudiofile with the same code.</summary>
  Protected tbl As String = "groupselectionfile"
  Dim Token As SpeechLib.ISpeechObjectToken
  ''' <summary>
  ''' Never assigned, so Speak gets the default flag value (SVSFDefault), under which it returns
  ''' only after the text is rendered; that is what lets savetool1_Click close the file stream right
  ''' after Speak.
  ''' </summary>
  Dim svsf As SpeechLib.SpeechVoiceSpeakFlags
  Dim sw As StreamReader
  ''' <summary>
  ''' Browse mode, where Add, Edit and Delete are available and Save and Cancel are not;
  ''' DisableButton is its exact opposite, used while a record is being entered.
  ''' </summary>
  Private Sub EnableButton()
    addtool1.Enabled = True
    edittool1.Enabled = True
    savetool1.Enabled = False
    deletetool1.Enabled = True
    canceltool1.Enabled = False
  End Sub
  Private Sub DisableButton()
    addtool1.Enabled = False
    edittool1.Enabled = False
    savetool1.Enabled = True
    deletetool1.Enabled = False
    canceltool1.Enabled = True
  End Sub
  Private Sub FillProfile()
    ' Both profile combos, one for typed text and one for a text file, get the same profile names
    ' from VoiceProfile in name order.
    cmbpro1.Items.Clear()
    cmbprof1.Items.Clear()
    com = New OleDb.OleDbCommand("select * from VoiceProfile order by vprofilename", con)
    dr = com.ExecuteReader
    Do While dr.Read
      cmbpro1.Items.Add(dr!vprofilename)
      cmbprof1.Items.Add(dr!vprofilename)
    Loop
    dr.Close()
  End Sub
  Private Sub EnableText()
    cmbgroup.Enabled = True
    cmbdtmf.Enabled = True
    PanelAud1.Enabled = True
    PanelText1.Enabled = True
    PanelTextF1.Enabled = True
    Panel5.Enabled = True
  End Sub
  Private Sub DisableText()
    cmbgroup.Enabled = False
    cmbdtmf.Enabled = False
    PanelAud1.Enabled = False
    PanelText1.Enabled = False
    PanelTextF1.Enabled = False
    Panel5.Enabled = False
  End Sub
  ''' <summary>
  ''' All three panels are moved to the same point (123,108), so exactly one input panel appears in
  ''' that spot for the checked radio button; with none checked nothing changes.
  ''' </summary>
  Private Sub CheckOption()
    If rdoaudio1.Checked Then
      PanelAud1.Show()
      PanelText1.Hide()
      PanelTextF1.Hide()
      PanelAud1.Location = New Point(123, 108)
    ElseIf rdotext1.Checked Then
      PanelAud1.Hide()
      PanelText1.Show()
      PanelTextF1.Hide()
      PanelText1.Location = New Point(123, 108)
    ElseIf rdotextf1.Checked Then
      PanelAud1.Hide()
      PanelText1.Hide()
      PanelTextF1.Show()
      PanelTextF1.Location = New Point(123, 108)
    End If
  End Sub
  Protected Overridable Sub ClearFields()
    cmbgroup.Text = ""
    cmbdtmf.Text = ""
    txtaudio1.Clear()
    txtText1.Clear()
    txttextf1.Clear()
    cmbpro1.Text = ""
    cmbprof1.Text = ""
  End Sub
  Private Sub FillGroup()
    cmbgroup.Items.Clear()
    ' "Anonymous" is added before the database names, so it always stays first, ahead of the
    ' alphabetical group names.
    cmbgroup.Items.Add("Anonymous")
    com = New OleDb.OleDbCommand("select * from groupmaster order by groupname", con)
    dr = com.ExecuteReader
    Do While dr.Read
      cmbgroup.Items.Add(dr!groupname)
    Loop
    dr.Close()
  End Sub
  Private Sub FillList()
    Try
      ' col is left pointing at the last header created here, and SortRecord later reads that
      ' value, so the two methods share this field.
      first = True
      lsvgraudio.View = View.Details
      lsvgraudio.Clear()
      com = New OleDb.OleDbCommand("select * from " & tbl & " order by groupname", con)
      dr = com.ExecuteReader
      ' A blank 50-pixel first column holds the check boxes, which shifts every database field one
      ' place right: field i lands in column i+1 and SubItems(i+1).
      col = New ColumnHeader
      col.Width = 50
      col.Text = ""
      lsvgraudio.Columns.Add(col)
      For i = 0 To dr.FieldCount - 1
        col = New ColumnHeader
        col.Text = dr.GetName(i)
        col.Width = 150
        ' The third field of the table gets a 400-pixel column; all the others are 150 pixels
        ' wide.
        If i = 2 Then
          col.Width = 400
        End If
        col.TextAlign = HorizontalAlignment.Left
        lsvgraudio.Columns.Add(col)
      Next i
      Do While dr.Read
        li = New ListViewItem
        li.Checked = False
        For i = 0 To dr.FieldCount - 1
          ' In VB a string compared with Nothing is compared with "", so empty strings and DBNull
          ' values (whose ToString is "") both become a single-space subitem.
          If dr(i).ToString <> Nothing Then
            li.SubItems.Add(dr(i))
          Else
            li.SubItems.Add(" ")
          End If
        Next i
        lsvgraudio.Items.Add(li)
      Loop
      dr.Close()
    Catch ex As Exception
      MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub
  Private Sub FillVoiceList()
    ' ListBox1 receives the voice descriptions in the order GetVoices returns them, and
    ' savetool1_Click looks the profile's person name up in this list by its text.
    For Each Token In Svoice.GetVoices("", "")
      strvoice = Token.GetDescription
      ListBox1.Items.Add(strvoice)
    Next
  End Sub
  ''' <summary>
  ''' Activated fires whenever the form regains focus, so the list is reloaded each time; after Load
  ''' it runs FillList a second time.
  ''' </summary>
  Private Sub frmGroupToAudio1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    Me.WindowState = FormWindowState.Maximized
    FillList()
  End Sub
  Private Sub frmGroupToAudio1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      rdoaudio1.Checked = True
      EnableButton()
      DisableText()
      FillGroup()
      ClearFields()
      Call FillList()
      FillProfile()
      Svoice = New SpeechLib.SpVoice
      FillVoiceList()
    Catch ex As Exception
      MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub
  Private Sub rdoaudio1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoaudio1.CheckedChanged
    CheckOption()
  End Sub
  Private Sub rdotextf1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdotextf1.CheckedChanged
    CheckOption()
  End Sub
  Private Sub rdotext1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdotext1.CheckedChanged
    CheckOption()
  End Sub
  Private Sub cmdaudio1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio1.Click
    OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    OpenFileDialog1.Filter = "Audio Files(*.wav,*.mp3,*.wma)|*.wav;*.mp3;*.wma"
    OpenFileDialog1.FileName = ""
    OpenFileDialog1.ShowDialog()
    str = OpenFileDialog1.FileName
    txtaudio1.Text = str
    ' Cancelling the dialog leaves FileName as "", which clears the text box and stops here.
    If str = "" Then Exit Sub
    Try
      ' The text after the last dot is the extension, e.g. "C:\a\song.MP3" gives "MP3" and then
      ' "mp3"; a name with no dot has LastIndexOf = -1, so the whole name is compared. A wrong
      ' type only shows a message, and the path stays in txtaudio1.
      If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Or _
         LCase(str.Substring(str.LastIndexOf(".") + 1)) = "mp3" Or _
         LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wma" Then
      Else
        MsgBox("Invalid File Type", , "Invalid Type")
      End If
    Catch ex As Exception
      MsgBox(ex.ToString & vbCrLf & ex.Message)
    End Try
  End Sub
  Private Sub cmdtext1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdtext1.Click
    OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
    OpenFileDialog1.FileName = ""
    OpenFileDialog1.ShowDialog()
    str = OpenFileDialog1.FileName
    txttextf1.Text = str
    If str = "" Then Exit Sub
    Try
      ' Uses the same extension test as cmdaudio1_Click, accepting only "txt"; other types show a
      ' message but stay in txttextf1.
      If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
      Else
        MsgBox("Invalid File Type", , "Invalid Type")
      End If
    Catch ex As Exception
      MsgBox(ex.ToString & vbCrLf & ex.Message)
    End Try
  End Sub
  Private Sub addtool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addtool1.Click
    EnableText()
    DisableButton()
    ClearFields()
    cmbgroup.Focus()
    context = "Add"
  End Sub
  Private Sub edittool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles edittool1.Click
    ' Edit needs a group name in cmbgroup; the fields themselves are edited in place and not
    ' reloaded from the list.
    If cmbgroup.Text = "" Then Exit Sub
    context = "Edit"
    DisableButton()
    EnableText()
  End Sub
  Private Sub DeleteRecords()
    Try
      Dim selected As ListView.CheckedListViewItemCollection
      selected = lsvgraudio.CheckedItems
      ans = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
      If ans = vbYes Then
        ' Works on every checked row, with SubItems(1) as the group name and SubItems(2) as the
        ' DTMF entry because of the blank first column. With nothing checked and Yes answered, the
        ' loop does nothing but the success message is still shown.
        For Each li In selected
          gr = li.SubItems(1).Text
          dno = li.SubItems(2).Text
          com = New OleDb.OleDbCommand("delete from " & tbl & " where groupname='" & Rep(gr) & "' and DTMFEntry=" & dno & " ", con)
          com.ExecuteNonQuery()
          ClearFields()
        Next
        ObjMDI.StatusStrip.Items(0).Text = "Checked Records Deleted Successfully."
      End If
      ' Runs whether or not deletion was confirmed, so the list is reloaded and the check-all box
      ' cleared either way; unchecking chkall also unchecks every row through its CheckedChanged
      ' handler.
      FillList()
      chkall.Checked = False
    Catch ex As Exception
      MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub
  Private Sub deletetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles deletetool1.Click
    DeleteRecords()
  End Sub
  Private Sub canceltool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles canceltool1.Click
    ClearFields()
    DisableText()
    EnableButton()
    Label1.Focus()
  End Sub
  ''' <summary>
  ''' Looks for a row with the same group and DTMF entry. CInt throws on non-numeric DTMF text, and
  ''' the exception reaches the Try in savetool1_Click.
  ''' </summary>
  Private Sub CheckAlready()
    com = New OleDb.OleDbCommand("select * from " & tbl & " where groupname=? and dtmfentry=? ", con)
    com.Parameters.AddWithValue("?", cmbgroup.Text)
    com.Parameters.AddWithValue("?", CInt(cmbdtmf.Text))
    dr = com.ExecuteReader
    If dr.Read Then
      MsgBox("Audio File assigned to Group.", , "Exist")
      exist = True
    End If
    dr.Close()
  End Sub
  Private Sub savetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savetool1.Click
    Try
      ' Checks run in a fixed order (group, DTMF, then the inputs for the checked mode), and the
      ' first empty field gets focus and ends the save before anything is written.
      If cmbgroup.Text = "" Then
        MsgBox("Please Select Group.", MsgBoxStyle.Information, "Cann't Empty")
        cmbgroup.Focus()
        Exit Sub
      ElseIf cmbdtmf.Text = "" Then
        MsgBox("Please Select DTMF Entry.", MsgBoxStyle.Information, "Cann't Empty")
        cmbdtmf.Focus()
        Exit Sub
      End If
      If rdoaudio1.Checked Then
        If txtaudio1.Text = "" Then
          MsgBox("Please Select File.", MsgBoxStyle.Information, "Cann't Empty")
          txtaudio1.Focus()
          Exit Sub
        End If
      End If
      If rdotextf1.Checked Then
        If txttextf1.Text = "" Then
          MsgBox("Please Select File.", MsgBoxStyle.Information, "Cann't Empty")
          txttextf1.Focus()
          Exit Sub
        ElseIf cmbprof1.Text = "" Then
          MsgBox("Please Select Profile.", MsgBoxStyle.Information, "Cann't Empty")
          cmbprof1.Focus()
          Exit Sub
        End If
      End If
      If rdotext1.Checked Then
        If txtText1.Text = "" Then
          MsgBox("Please Enter Text.", MsgBoxStyle.Information, "Cann't Empty")
          txtText1.Focus()
          Exit Sub
        ElseIf cmbpro1.Text = "" Then
          MsgBox("Please Select Profile.", MsgBoxStyle.Information, "Cann't Empty")
          cmbpro1.Focus()
          Exit Sub
        End If
      End If
      ' In audio mode the chosen file path itself is stored; both text modes first synthesize a
      ' new WAV file and store its path instead.
      If rdoaudio1.Checked Then
        audiofile = txtaudio1.Text
      ElseIf rdotext1.Checked Then
        Dim nam, pro, entrytext As String
        Dim vol, spe, ftyp As Integer
        entrytext = txtText1.Text
        com1 = New OleDb.OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        com1.Parameters.AddWithValue("?", cmbpro1.Text)
        dr1 = com1.ExecuteReader
        ' If no profile row matches, nam stays Nothing and vol, spe and ftyp stay 0;
        ' IndexOf(Nothing) then gives -1, which Math.Max turns into voice 0.
        If dr1.Read Then
          nam = dr1!VPersonName
          vol = dr1!volume
          spe = dr1!rate
          ftyp = dr1!ftype
        End If
        dr1.Close()
        ' The current date-time has its slashes, colons and spaces turned into underscores, so
        ' group "Sales" yields a name of the form Sales_<date>_<time>.wav in the SpeechToWav
        ' folder under AppPath; two saves for one group within the same second produce the same
        ' name.
        audiofile = AppPath & "\SpeechToWav\" & cmbgroup.Text & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
        Dim sf As SpeechLib.SpFileStream
        sf = New SpeechLib.SpFileStreamClass
        ' The stream's audio format type comes from the profile's ftype and is set before Open
        ' creates the file.
        sf.Format.Type = ftyp
        sf.Open(audiofile, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite, False)
        ' Rendering goes into the file stream rather than the speakers, so the stream must be
        ' attached before Speak and closed after it so the WAV is complete before its path is
        ' saved.
        Svoice.AudioOutputStream = sf
        Svoice.Rate = spe
        Svoice.Volume = vol
        ' The voice is picked by the profile's person name's position in ListBox1 (the first voice
        ' when it is not there). This only works while ListBox1 keeps the same order as GetVoices,
        ' which FillVoiceList gives it.
        Svoice.Voice = Svoice.GetVoices("", "").Item(Math.Max(0, ListBox1.Items.IndexOf(nam)))
        Svoice.Speak(entrytext, svsf)
        sf.Close()
      ElseIf rdotextf1.Checked Then
        Dim nam, pro, entrytext As String
        Dim vol, spe, ftyp As Integer
        ' The entire text file is read into one string and spoken in a single Speak call.
        sw = New StreamReader(txttextf1.Text)
        entrytext = sw.ReadToEnd
        sw.Close()
        If cmbprof1.Text <> "" Then
          com1 = New OleDb.OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
          com1.Parameters.AddWithValue("?", cmbprof1.Text)
          dr1 = com1.ExecuteReader
          If dr1.Read Then
            nam = dr1!VPersonName
            vol = dr1!volume
            spe = dr1!rate
            ftyp = dr1!ftype
          End If
          dr1.Close()
        Else
          MsgBox("Select Profile", MsgBoxStyle.OkOnly, "Profile Selection Error")
          Exit Sub
        End If
        audiofile = AppPath & "\SpeechToWav\" & cmbgroup.Text & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
        Dim sf As SpeechLib.SpFileStream
        sf = New SpeechLib.SpFileStreamClass
        sf.Format.Type = ftyp
        sf.Open(audiofile, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite, False)
        Svoice.AudioOutputStream = sf
        Svoice.Rate = spe
        Svoice.Volume = vol
        Svoice.Voice = Svoice.GetVoices("", "").Item(Math.Max(0, ListBox1.Items.IndexOf(nam)))
        Svoice.Speak(entrytext, svsf)
        sf.Close()
      End If
      ' Add mode inserts only when CheckAlready finds no row with this group and DTMF entry; for a
      ' duplicate it shows its own message, nothing is inserted, and the form is still reset
      ' below.
      If context <> "Edit" Then
        exist = False
        CheckAlready()
        If exist = False Then
          ' The three values are given by position, so the table's column order has to be group
          ' name, DTMF entry, audio file.
          com = New OleDb.OleDbCommand("insert into " & tbl & " values(?,?,?)", con)
          com.Parameters.AddWithValue("?", cmbgroup.Text)
          ' Val turns the DTMF text into a number; for non-numeric text CheckAlready has already
          ' thrown before this point.
          com.Parameters.AddWithValue("?", Val(cmbdtmf.Text))
          com.Parameters.AddWithValue("?", audiofile)
          com.ExecuteNonQuery()
        End If
      Else
        ' Edit mode matches the row by group name and DTMF entry and writes the new audio file
        ' path to it.
        com = New OleDb.OleDbCommand("update " & tbl & " set audiofile=?,dtmfentry=? where groupname=? and dtmfentry=? ", con)
        com.Parameters.AddWithValue("?", audiofile)
        com.Parameters.AddWithValue("?", Val(cmbdtmf.Text))
        com.Parameters.AddWithValue("?", cmbgroup.Text)
        com.Parameters.AddWithValue("?", Val(cmbdtmf.Text))
        com.ExecuteNonQuery()
      End If
      ' Resets to browse mode; setting rdoaudio1 again fires its CheckedChanged handler, which
      ' shows the audio panel.
      context = ""
      ClearFields()
      EnableButton()
      DisableText()
      FillList()
      rdoaudio1.Checked = True
      RefreshCaption()
      ToolStrip1.Focus()
    Catch ex As Exception
      MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub
  Private Sub SortRecord(ByVal c As Int32)
    Dim new_col As ColumnHeader = lsvgraudio.Columns(c)
    Dim sort_order As SortOrder
    ' col is Nothing only before the first FillList; after a reload it holds the last header
    ' FillList created.
    If col Is Nothing Then
      sort_order = SortOrder.Ascending
    Else
      ' Clicking the same column again reverses the order: a column showing "arrow-up.gif"
      ' switches to descending, and any other click sorts ascending. For example, clicking column
      ' 2 twice gives ascending and then descending, while clicking column 3 after that gives
      ' ascending again.
      If new_col Is col Then
        If col.ImageKey = "arrow-up.gif" Then
          sort_order = SortOrder.Descending
        Else
          sort_order = SortOrder.Ascending
        End If
      Else
        sort_order = SortOrder.Ascending
      End If
      ' Clears the arrow from the previously sorted column, except on the first sort after a
      ' reload, where col is just the last-built header.
      If Not first Then col.ImageKey = ""
      first = False
    End If
    col = new_col
    If sort_order = SortOrder.Ascending Then
      col.ImageKey = "arrow-up.gif"
    Else
      col.ImageKey = "arrow-down.gif"
    End If
    ' The comparer receives the clicked column index (the blank check-box column is 0) and the
    ' chosen order, and Sort reorders the rows at once.
    Me.lsvgraudio.ListViewItemSorter = New ListViewComparer(c, sort_order)
    Me.lsvgraudio.Sort()
  End Sub
  Private Sub lsvgraudio_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvgraudio.ColumnClick
    SortRecord(e.Column)
  End Sub
  Private Sub lsvgraudio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvgraudio.KeyUp
    ' The Delete key goes through DeleteRecords, so it asks the same confirmation question as the
    ' toolbar button.
    If e.KeyCode = Keys.Delete Then
      DeleteRecords()
    End If
  End Sub
  Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
    Me.Close()
  End Sub
  Private Sub exporttool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exporttool1.Click
    Try
      SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
      SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
      SaveFileDialog1.FileName = ""
      SaveFileDialog1.ShowDialog()
      str = SaveFileDialog1.FileName
      filename = str
      If str = "" Then Exit Sub
      Try
        ' The extension decides the format: xls and xlsx go to WriteExcel, while txt and csv both
        ' go to WriteText, which writes comma-separated lines in either case.
        If str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Or _
           str.Substring(str.LastIndexOf(".") + 1).ToLower = "xlsx" Then
          WriteExcel()
          ObjMDI.StatusStrip.Items(0).Text = "Group Selection File Exported to Excel File."
        ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
          WriteText()
          ObjMDI.StatusStrip.Items(0).Text = "Group Selection File Exported to Text File."
        ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
          WriteText()
          ObjMDI.StatusStrip.Items(0).Text = "Group Selection File Exported to CSV File."
        Else
          MsgBox("Invalid File Type", , "Invalid Type")
        End If
      Catch ex As Exception
        MsgBox(ex.ToString & vbCrLf & ex.Message)
      End Try
    Catch ex As Exception
      MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub
  Private Sub WriteText()
    ' The file is created or overwritten at the chosen export path.
    Dim file As New System.IO.StreamWriter(filename)
    file.WriteLine("Group Name,DTMF Entry,Audio File")
    com = New OleDb.OleDbCommand("select GroupName,DtmfEntry,AudioFile  from " & tbl & " order by groupname", con)
    dr = com.ExecuteReader
    Do While dr.Read
      ' a has 11 slots, and the query returns three fields, so only a(0) to a(2) are used; empty
      ' and null values become "".
      For i = 0 To dr.FieldCount - 1
        If dr(i).ToString <> Nothing Then
          a(i) = dr(i)
        Else
          a(i) = ""
        End If
      Next i
      ' The fields are joined with commas, e.g. a row ("Sales", 1, "C:\x.wav") is written as
      ' "Sales,1,C:\x.wav".
      str = a(0)
      For i = 1 To dr.FieldCount - 1
        str = str & "," & a(i)
      Next i
      file.WriteLine(str)
    Loop
    dr.Close()
    file.Close()
  End Sub
  Private Sub WriteExcel()
    Dim xlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
    ' Removes "\bin\debug" in any letter case, so the Data folder is found beside the project
    ' whether the program runs from a build folder or from a folder without that suffix.
    Dim strPath As String = Replace(Application.StartupPath, "\bin\debug", "", , , CompareMethod.Text)
    Dim fle As String
    fle = LCase(filename.Substring(filename.LastIndexOf(".") + 1))
    If (fle = "xlsx") Then
      strPath = strPath & "\Data\DummyGroupSelAudio.xlsx"
    Else
      strPath = strPath & "\Data\DummyGroupSelAudio.xls"
    End If
    Dim F As New System.IO.FileInfo(strPath)
    ' Copies the matching template over the chosen file, overwriting it, and the rows are then
    ' written into that copy.
    F.CopyTo(filename, True)
    xlApp = New Microsoft.Office.Interop.Excel.Application
    Try
      xlWorkBook = xlApp.Workbooks.Open(filename)
      xlWorkSheet = xlWorkBook.ActiveSheet
      com = New OleDb.OleDbCommand("select GroupName,DtmfEntry,AudioFile  from " & tbl & " order by groupname", con)
      dr = com.ExecuteReader
      ' Writing starts at row 2, below the template's first row, so the nth record goes to row
      ' n+1; the third record fills A4 to C4.
      Dim k As Int32 = 2
      Dim l As Int32
      Dim C As Int32
      Do While dr.Read
        ' 65 is the character code of "A", so C = 0 to 2 write columns A to C.
        l = 65
        For C = 0 To 2
          xlWorkSheet.Range(Chr(l) & k).Value = dr(C)
          l = l + 1
        Next
        k = k + 1
      Loop
      xlWorkBook.Save()
    Finally
      ' Quit closes the Excel process that was started, on an error too. The references are
      ' cleared after it.
      If dr IsNot Nothing Then dr.Close()
      If xlWorkBook IsNot Nothing Then xlWorkBook.Close()
      xlApp.Quit()
    End Try
    xlWorkSheet = Nothing
    xlWorkBook = Nothing
    xlApp = Nothing
  End Sub
  ''' <summary>
  ''' Checks or unchecks every row to match the box, and DeleteRecords acts on exactly those checked
  ''' rows.
  ''' </summary>
  Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
    If chkall.Checked = True Then
      For Each li In lsvgraudio.Items
        li.Checked = True
      Next
    Else
      For Each li In lsvgraudio.Items
        li.Checked = False
      Next
    End If
  End Sub

End Class
