' Windows form that links each group to one audio file, a channel and a priority in the
' forwardgroup table, and lists, sorts, deletes and exports those rows. In audio mode the chosen
' file's path is stored as is. In typed-text and text-file modes the text is spoken by a SAPI
' voice, using a voice profile's settings, into a new wav under RecordedFiles, and that file's
' path is stored. Every query reuses the shared com/dr objects, so each reader is closed before
' the next query opens one. The context field chooses between insert and update on save.
Imports System
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports SpeechLib
Imports System.IO
Imports System.Drawing.Printing
Public Class ForwardGroup
    ''' <summary>
    ''' Loop counters shared by several methods; WriteExcel uses i, j and k together, so their
    ''' values are not kept between calls.
    ''' </summary>
    Dim i, j, k, count, rec As Integer
    ''' <summary>
    ''' Set by FillList to the last header it builds, then by SortRecord to the header last sorted;
    ''' SortRecord uses it to decide sort direction and which arrow icon to clear.
    ''' </summary>
    Dim col As ColumnHeader
    Dim li As ListViewItem
    Dim context, audiofile As String
    ''' <summary>
    ''' Set to True by CheckAlready when the group already has a row; savetool1 resets it first,
    ''' because CheckAlready never sets it back to False.
    ''' </summary>
    Dim exist As Boolean
    Dim active As Boolean
    ''' <summary>
    ''' True right after FillList rebuilds the columns; it stops SortRecord's first click from
    ''' clearing an icon on a header that never had one.
    ''' </summary>
    Dim first As Boolean
    Dim gr As String
    ''' <summary>
    ''' Holds one export row's field values; there are 11 slots, so WriteText handles rows of up to
    ''' 11 fields.
    ''' </summary>
    Dim a(10), str, filename, ans, excelf As String
    Dim f(50) As String
    Dim strvoice As String
    Dim Svoice As SpVoice
    Dim Token As ISpeechObjectToken
    ''' <summary>
    ''' Never assigned, so Speak always gets the enum's default value. With default flags Speak
    ''' returns after the text is written, which lets the stream be closed on the next line.
    ''' </summary>
    Dim svsf As SpeechVoiceSpeakFlags
    Dim sw As IO.StreamReader

    ''' <summary>
    ''' Toolbar state for browsing: add and delete are on, save and cancel are off; DisableButton is
    ''' the exact reverse, for editing.
    ''' </summary>
    Private Sub EnableButton()
        Me.addtool1.Enabled = True
        Me.savetool1.Enabled = False
        Me.deletetool1.Enabled = True
        Me.canceltool1.Enabled = False
    End Sub
    Private Sub DisableButton()
        Me.addtool1.Enabled = False
        Me.savetool1.Enabled = True
        Me.deletetool1.Enabled = False
        Me.canceltool1.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads the profile names into both profile combos, one for typed text and one for text files,
    ''' so each mode picks its profile separately.
    ''' </summary>
    Private Sub FillProfile()
        Me.cmbpro1.Items.Clear()
        Me.cmbprof1.Items.Clear()
        com = New OleDbCommand("select * from VoiceProfile order by vprofilename", con)
        dr = com.ExecuteReader
        While (dr.Read = True)
            Me.cmbpro1.Items.Add(dr("vprofilename"))
            Me.cmbprof1.Items.Add(dr("vprofilename"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' Unlocks the entry controls for a new record; DisableText locks the same set again after a
    ''' save or cancel.
    ''' </summary>
    Private Sub EnableText()
        Me.cmbgroup.Enabled = True
        Me.PanelAud1.Enabled = True
        Me.PanelText1.Enabled = True
        Me.PanelTextF1.Enabled = True
        Me.Panel5.Enabled = True
        Me.cmbchannel.Enabled = True
        Me.cmbpriority.Enabled = True
    End Sub
    Private Sub DisableText()
        Me.cmbgroup.Enabled = False
        Me.PanelAud1.Enabled = False
        Me.PanelText1.Enabled = False
        Me.PanelTextF1.Enabled = False
        Me.Panel5.Enabled = False
        Me.cmbchannel.Enabled = False
        Me.cmbpriority.Enabled = False
    End Sub
    ''' <summary>
    ''' Shows only the panel for the checked source type and moves it to one fixed spot, so the
    ''' three panels take turns in the same place on the form.
    ''' </summary>
    Private Sub CheckOption()

        If Me.rdoaudio1.Checked = True Then
            Me.PanelAud1.Show()
            Me.PanelText1.Hide()
            Me.PanelTextF1.Hide()
            Me.PanelAud1.Location = New Point(113, 85)
        ElseIf Me.rdotext1.Checked = True Then
            Me.PanelAud1.Hide()
            Me.PanelText1.Show()
            Me.PanelTextF1.Hide()
            Me.PanelText1.Location = New Point(113, 85)
        ElseIf Me.rdotextf1.Checked = True Then
            Me.PanelAud1.Hide()
            Me.PanelText1.Hide()
            Me.PanelTextF1.Show()
            Me.PanelTextF1.Location = New Point(113, 85)
        End If
    End Sub
    Private Sub ClearFields()
        Me.cmbgroup.Text = ""
        Me.txtaudio1.Clear()
        Me.txtText1.Clear()
        Me.txttextf1.Clear()
        Me.cmbpro1.Text = ""
        Me.cmbprof1.Text = ""
        Me.cmbchannel.Text = ""
        Me.cmbpriority.Text = ""
    End Sub
    Private Sub FillGroup()
        Me.cmbgroup.Items.Clear()
        ' "Anonymous" is always the first choice, ahead of the groups read from groupmaster.
        Me.cmbgroup.Items.Add("Anonymous")
        com = New OleDbCommand("select * from groupmaster order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            Me.cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' Builds the channel list from the comma-separated ChannelStr, with "Any" first; for example
    ''' "1,2" gives Any, 1, 2.
    ''' </summary>
    Private Sub FillChannel()
        Me.cmbchannel.Items.Clear()
        Me.cmbchannel.Items.Add("Any")
        f = ChannelStr.Split(",")
        For i = 0 To UBound(f)
            Me.cmbchannel.Items.Add(f(i))
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the columns from the table's field names on every call. Column 0 is a blank 50-wide
    ''' column for the check box, and field n goes to column n+1.
    ''' </summary>
    Private Sub FillList()

        Try
            first = True
            Me.lsvgraudio.View = View.Details
            Me.lsvgraudio.Clear()

            com = New OleDbCommand("select * from forwardgroup order by groupname", con)
            dr = com.ExecuteReader

            col = New ColumnHeader
            col.Width = 50
            col.Text = ""
            Me.lsvgraudio.Columns.Add(col)

            For i = 0 To dr.FieldCount - 1
                col = New ColumnHeader
                col.Text = dr.GetName(i)
                col.Width = 150
                ' i = 1 is the second field, which the insert fills with the audio file path, so
                ' it gets the wide column.
                If i = 1 Then
                    col.Width = 400
                End If
                col.TextAlign = HorizontalAlignment.Left
                Me.lsvgraudio.Columns.Add(col)
            Next
            While dr.Read = True
                ' The item's own text stays empty, so field 0 (groupname) lands in SubItems(1);
                ' DeleteRecords reads the group name from there.
                li = New ListViewItem
                li.Checked = False
                For i = 0 To dr.FieldCount - 1
                    ' A string compared with Nothing is compared with "", so empty and null fields
                    ' get a single space instead.
                    If dr.Item(i).ToString <> Nothing Then
                        li.SubItems.Add(dr.Item(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                Me.lsvgraudio.Items.Add(li)
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Adds voice descriptions in the order GetVoices returns them; the save code relies on that
    ''' order to turn a list position back into a voice.
    ''' </summary>
    Private Sub FillVoiceList()
        For Each Token In Svoice.GetVoices
            strvoice = Token.GetDescription
            Me.ListBox1.Items.Add(strvoice)
        Next
    End Sub
    ''' <summary>
    ''' Runs each time the form gets focus, so rows, channels and profiles changed elsewhere show
    ''' up; the group list is only loaded in Load.
    ''' </summary>
    Private Sub ForwardGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
        FillList()
        FillChannel()
        FillProfile()
    End Sub
    Private Sub ForwardGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.rdoaudio1.Checked = True
            EnableButton()
            DisableText()
            FillGroup()
            ClearFields()
            FillList()
            FillProfile()
            ' The SAPI voice must exist before FillVoiceList enumerates its voices.
            Svoice = New SpVoice
            FillVoiceList()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub rdoaudio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoaudio1.CheckedChanged
        CheckOption()
    End Sub
    Private Sub rdotextf1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdotextf1.CheckedChanged
        CheckOption()
    End Sub
    Private Sub rdotext1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdotext1.CheckedChanged
        CheckOption()
    End Sub
    ''' <summary>
    ''' The path is put in the text box before the extension is checked. If there is no dot,
    ''' LastIndexOf gives -1, so the whole name is compared. For example "clip.MP3" gives "mp3" and
    ''' passes.
    ''' </summary>
    Private Sub cmdaudio1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio1.Click
        Me.OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Me.OpenFileDialog1.Filter = "Audio Files(*.wav,*.mp3,*.wma)|*.wav;*.mp3;*.wma"
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.ShowDialog()
        str = Me.OpenFileDialog1.FileName
        Me.txtaudio1.Text = str
        If str <> "" Then
            Try
                If (LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Or LCase(str.Substring(str.LastIndexOf(".") + 1)) = "mp3" Or LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wma") Then

                    Exit Sub

                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString & vbCrLf & ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same flow as cmdaudio1_Click, but it fills the text-file box and accepts only a .txt
    ''' extension, in any case.
    ''' </summary>
    Private Sub cmdtext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdtext1.Click
        Me.OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Me.OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.ShowDialog()
        str = Me.OpenFileDialog1.FileName
        Me.txttextf1.Text = str
        If str <> "" Then
            Try
                If str.Substring(str.LastIndexOf(".") + 1).ToLower() = "txt" Then

                    Exit Sub

                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString & vbCrLf & ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sets context to "Add" so that savetool1 takes the insert path and checks for duplicates.
    ''' </summary>
    Private Sub addtool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addtool1.Click
        EnableText()
        DisableButton()
        ClearFields()
        Me.cmbgroup.Focus()
        context = "Add"
    End Sub
    ''' <summary>
    ''' Deletes every checked row by its group name, after a Yes answer. The list is rebuilt and
    ''' chkall is cleared even when the answer is No.
    ''' </summary>
    Private Sub DeleteRecords()
        Dim ans As String
        Try
            Dim it As ListView.CheckedListViewItemCollection
            it = Me.lsvgraudio.CheckedItems
            ans = MessageBox.Show("Really  want to Delete Checked Records?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ans = vbYes Then
                For Each li In it
                    gr = li.SubItems(1).Text
                    ' The group name is built into the SQL text through Rep rather than passed as
                    ' a parameter.
                    com = New OleDbCommand("delete from forwardgroup where groupname='" & Rep(gr) & "' ", con)
                    com.ExecuteNonQuery()
                    ClearFields()
                Next
                MainModule.ObjMDI.StatusStrip.Items(0).Text = "Checked Records Deleted Successfully."
            End If
            FillList()
            Me.chkall.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub deletetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        DeleteRecords()
    End Sub
    Private Sub canceltool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ClearFields()
        DisableText()
        EnableButton()
        Me.Label1.Focus()
    End Sub
    ''' <summary>
    ''' Looks for a forwardgroup row with the typed group name; the rest of the form uses that name
    ''' as the row's key.
    ''' </summary>
    Private Sub CheckAlready()
        com = New OleDbCommand("select * from forwardgroup where groupname=?", con)
        com.Parameters.AddWithValue("@groupname", Me.cmbgroup.Text)
        dr = com.ExecuteReader
        If (dr.Read = True) Then
            MsgBox("Audio File assigned to Group.", , "Exist")
            exist = True
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first empty one: group, channel,
    ''' priority, then the fields the selected mode needs. It then works out the audio file path and
    ''' writes or updates the row.
    ''' </summary>
    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            Dim text, voice As String
            Dim pitch, speech_volume, ftype As Integer
            If cmbgroup.Text = "" Then
                MsgBox("Please Select Group.", MsgBoxStyle.Information, "Cann't Empty")
                cmbgroup.Focus()
                Exit Sub
            End If

            If Me.cmbchannel.Text = "" Then
                MsgBox("Please Select Channel", , "Can't Empty")
                Me.cmbchannel.Focus()
                Exit Sub
            End If

            If Me.cmbpriority.Text = "" Then
                MsgBox("Please Select Priority", , "Can't Empty")
                Me.cmbpriority.Focus()
                Exit Sub
            End If

            If Me.rdoaudio1.Checked = True Then
                If Me.txtaudio1.Text = "" Then
                    MsgBox("Please Select File.", MsgBoxStyle.Information, "Cann't Empty")
                    txtaudio1.Focus()
                    Exit Sub
                End If
            End If
            If Me.rdotextf1.Checked = True Then
                If Me.txttextf1.Text = "" Then
                    MsgBox("Please Select File.", MsgBoxStyle.Information, "Cann't Empty")
                    txttextf1.Focus()
                    Exit Sub
                End If
                If Me.cmbprof1.Text = "" Then
                    MsgBox("Please Select Profile.", MsgBoxStyle.Information, "Cann't Empty")
                    Me.cmbprof1.Focus()
                    Exit Sub
                End If
            End If
            If Me.rdotext1.Checked = True Then
                If Me.txtText1.Text = "" Then
                    MsgBox("Please Enter Text.", MsgBoxStyle.Information, "Cann't Empty")
                    Me.txtText1.Focus()
                    Exit Sub
                End If
                If Me.cmbpro1.Text = "" Then
                    MsgBox("Please Select Profile.", MsgBoxStyle.Information, "Cann't Empty")
                    Me.cmbpro1.Focus()
                    Exit Sub
                End If
            End If

            If Me.rdoaudio1.Checked = True Then
                audiofile = txtaudio1.Text
            ElseIf Me.rdotext1.Checked = True Then
                text = txtText1.Text
                ' Reads the profile's voice, volume, rate and format type. If no row matches,
                ' these keep their defaults (Nothing and 0), and the voice then falls back to the
                ' first one.
                com1 = New OleDbCommand("select * from voiceprofile where vprofilename=?", con)
                com1.Parameters.AddWithValue("@vprofilename", Me.cmbpro1.Text)
                dr1 = com1.ExecuteReader
                If dr1.Read Then
                    voice = dr1("VPersonName")
                    speech_volume = dr1("volume")
                    pitch = dr1("rate")
                    ftype = dr1("ftype")
                End If
                dr1.Close()
                ' Path is AppPath\RecordedFiles\<group>_<current time>.wav. The slashes, colons
                ' and spaces in the time text become underscores, so the name is a valid file
                ' name.
                audiofile = AppPath & "\RecordedFiles\" & cmbgroup.Text & "_" & Replace(Replace(Replace(Now(), "/", "_"), ":", "_"), " ", "_") & ".wav"
                Dim sp As New SPFileStream
                ' The format type must be set before Open, because the stream is created with that
                ' format.
                sp.Format.Type = ftype
                sp.Open(audiofile, SpeechStreamFileMode.SSFMCreateForWrite, False)
                Svoice.AudioOutputStream = sp
                Svoice.Rate = pitch
                Svoice.Volume = speech_volume
                ' ListBox1 holds the voice descriptions in GetVoices order (see FillVoiceList), so
                ' the position of the profile's VPersonName there picks the same voice here. A
                ' name that matches none of those descriptions picks the first voice.
                Svoice.Voice = Svoice.GetVoices("", "").Item(Math.Max(0, Me.ListBox1.Items.IndexOf(voice)))
                Svoice.Speak(text, svsf)
                sp.Close()
            ElseIf Me.rdotextf1.Checked = True Then
                ' Reads the whole text file into memory before speaking it, with the same profile
                ' lookup and rendering as the typed-text branch.
                sw = New System.IO.StreamReader(Me.txttextf1.Text)
                text = sw.ReadToEnd()
                sw.Close()
                If Me.cmbprof1.Text <> "" Then

                    com1 = New OleDbCommand("select * from voiceprofile where vprofilename=?", con)
                    com1.Parameters.AddWithValue("@vprofilename", Me.cmbprof1.Text)
                    dr1 = com1.ExecuteReader
                    If dr1.Read Then
                        voice = dr1("VPersonName")
                        speech_volume = dr1("volume")
                        pitch = dr1("rate")
                        ftype = dr1("ftype")
                    End If
                    dr1.Close()
                Else
                    MsgBox("Select Profile", MsgBoxStyle.OkOnly, "Profile Selection Error")
                    Exit Sub
                End If
                audiofile = AppPath & "\RecordedFiles\" & cmbgroup.Text & "_" & Replace(Replace(Replace(Now(), "/", "_"), ":", "_"), " ", "_") & ".wav"
                Dim sp As New SPFileStream
                sp.Format.Type = ftype
                sp.Open(audiofile, SpeechStreamFileMode.SSFMCreateForWrite, False)
                Svoice.AudioOutputStream = sp
                Svoice.Rate = pitch
                Svoice.Volume = speech_volume
                ' Same voice choice by ListBox1 position as in the typed-text branch.
                Svoice.Voice = Svoice.GetVoices("", "").Item(Math.Max(0, Me.ListBox1.Items.IndexOf(voice)))
                Svoice.Speak(text, svsf)
                sp.Close()
            End If
            ' Any context other than "Edit", including the empty one left after a save, takes the
            ' insert path. In that path a group that already has a row is not inserted again.
            If context <> "Edit" Then
                exist = False
                CheckAlready()
                If exist = False Then
                    ' The four values are positional and must match the table's column order:
                    ' group name, audio file, channel, priority.
                    com = New OleDbCommand("insert into forwardgroup values(?,?,?,?)", con)
                    com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
                    com.Parameters.AddWithValue("@audiofile", audiofile)
                    com.Parameters.AddWithValue("@channel", cmbchannel.Text)
                    com.Parameters.AddWithValue("@priority", cmbpriority.Text)
                    com.ExecuteNonQuery()
                End If
            Else
                ' Edit changes only the audio file; channel and priority keep their stored values.
                com = New OleDbCommand("update forwardgroup set audiofile=? where groupname=?", con)
                com.Parameters.AddWithValue("@audiofile", audiofile)
                com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
                com.ExecuteNonQuery()
            End If
            context = ""
            ClearFields()
            EnableButton()
            DisableText()
            FillList()
            ' Checking the audio option fires its CheckedChanged handler, which shows the audio
            ' panel again.
            Me.rdoaudio1.Checked = True
            MainModule.RefreshCaption()
            ToolStrip1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Sorts by the clicked column. A second click on the ascending column switches it to
    ''' descending, and any other click sorts ascending. For example: click A gives up, click A
    ''' again gives down, click B gives up and clears A's icon.
    ''' </summary>
    Private Sub SortRecord(ByVal c As Integer)

        Dim ch As ColumnHeader = Me.lsvgraudio.Columns(c)
        Dim sorder As SortOrder
        If col Is Nothing Then
            sorder = SortOrder.Ascending
        Else
            If ch.Equals(col) Then
                If col.ImageKey = "arrow-up.gif" Then
                    sorder = SortOrder.Descending
                Else
                    sorder = SortOrder.Ascending
                End If
            Else
                sorder = SortOrder.Ascending
            End If
            ' Skipped right after FillList, because col then points at a freshly built header
            ' rather than the last sorted one.
            If first = False Then col.ImageKey = ""
            first = False
        End If
        col = ch
        If sorder = SortOrder.Ascending Then
            col.ImageKey = "arrow-up.gif"
        Else
            col.ImageKey = "arrow-down.gif"
        End If
        ' The comparer gets the column index and direction; Sort applies it at once.
        Me.lsvgraudio.ListViewItemSorter = New ListViewComparer(c, sorder)
        Me.lsvgraudio.Sort()
    End Sub
    Private Sub lsvgraudio_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvgraudio.ColumnClick
        SortRecord(e.Column)
    End Sub
    Private Sub lsvgraudio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvgraudio.KeyUp
        If e.KeyCode = Keys.Delete Then
            DeleteRecords()
        End If
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Chooses the writer by the saved name's extension, in any case. xls and xlsx go to
    ''' WriteExcel. txt and csv both go to WriteText, which writes comma-separated lines.
    ''' </summary>
    Private Sub exporttool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exporttool1.Click
        Try
            Me.SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            Me.SaveFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
            Me.SaveFileDialog1.FileName = ""
            Me.SaveFileDialog1.ShowDialog()
            str = Me.SaveFileDialog1.FileName
            ' WriteText and WriteExcel read the target path from this field, so it must be set
            ' before either is called.
            filename = str
            If str <> "" Then
                Try
                    If (str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Or str.Substring(str.LastIndexOf(".") + 1).ToLower = "xlsx") Then
                        Call WriteExcel()
                        MainModule.ObjMDI.StatusStrip.Items(0).Text = "Group Audio File Exported to Excel File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "txt" Then
                        Call WriteText()
                        MainModule.ObjMDI.StatusStrip.Items(0).Text = "Group Audio File Exported to Text File."
                    ElseIf LCase(str.Substring(str.LastIndexOf(".") + 1)) = "csv" Then
                        Call WriteText()
                        MainModule.ObjMDI.StatusStrip.Items(0).Text = "Group Audio File Exported to CSV File."
                    Else
                        MsgBox("Invalid File Type", , "Invalid Type")
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString & vbCrLf & ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Writes a fixed header line, then one line per row with the fields joined by commas; empty
    ''' fields come out as nothing between the commas.
    ''' </summary>
    Private Sub WriteText()

        Dim sw As New StreamWriter(filename)
        sw.WriteLine("Group Name,Audio File,Channel,Priority")
        com = New OleDbCommand("select *  from forwardgroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read

            For i = 0 To dr.FieldCount - 1
                If dr.Item(i).ToString() <> Nothing Then
                    a(i) = dr(i)
                Else
                    a(i) = ""
                End If
            Next
            str = a(0)
            For i = 1 To dr.FieldCount - 1
                str = str & "," & a(i)
            Next
            sw.WriteLine(str)
        End While
        dr.Close()
        sw.Close()
    End Sub
    ''' <summary>
    ''' Copies a template workbook over the chosen file, opens the copy, writes the rows and saves.
    ''' The template sits in a Data folder under the startup path with any "\bin\debug" removed,
    ''' matched without regard to case.
    ''' </summary>
    Private Sub WriteExcel()

        Dim xlapp As New Excel.Application
        Dim xlw As Excel.Workbook
        Dim xls As Excel.Worksheet
        Dim filepath As String = Replace(Application.StartupPath, "\bin\debug", "", , , CompareMethod.Text)
        Dim exte As String
        exte = filename.Substring(filename.LastIndexOf(".") + 1).ToLower
        If exte = "xlsx" Then
            filepath = filepath & "\Data\DummyForwardAudio.xlsx"
        Else
            filepath = filepath & "\Data\DummyForwardAudio.xls"
        End If

        Dim f As New FileInfo(filepath)

        ' The True argument overwrites an existing file at the chosen path.
        f.CopyTo(filename, True)
        Try
            xlw = xlapp.Workbooks.Open(filename)
            xls = xlw.ActiveSheet
            com = New OleDbCommand("select *  from forwardgroup order by groupname", con)
            dr = com.ExecuteReader
            ' Records start at row 2. The loop stops at the first failed Read, so the large upper
            ' bound only caps the row count.
            For k = 2 To 1000000
                If dr.Read = False Then
                    Exit For
                End If
                ' The inner loop moves j itself. On the first pass it writes fields 0 to 3 into A,
                ' B, C and D and leaves j at 69, so the outer loop ends after one pass and each
                ' row is written once.
                For j = 65 To 68
                    For i = 0 To 3
                        xls.Range(Chr(j) & k).Value = dr(i)
                        j = j + 1
                    Next
                Next
            Next
            xlw.Save()
        Finally
            ' Runs on an error too, so no reader stays open and no Excel is left running.
            If dr IsNot Nothing Then dr.Close()
            If xlw IsNot Nothing Then xlw.Close()
            xlapp.Quit()
        End Try

        ' Drops the COM references after Quit so the Excel objects can be released.
        xls = Nothing
        xlw = Nothing
        xlapp = Nothing


    End Sub
    ''' <summary>
    ''' Checks or unchecks every list row to match the box. DeleteRecords clears the box after a
    ''' delete, which unchecks all rows through this handler.
    ''' </summary>
    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        If Me.chkall.Checked = True Then
            For Each li In Me.lsvgraudio.Items
                li.Checked = True
            Next
        Else
            For Each li In Me.lsvgraudio.Items
                li.Checked = False
            Next
        End If
    End Sub
End Class
