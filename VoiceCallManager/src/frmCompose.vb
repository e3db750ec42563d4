' Composes voice calls and queues each one as a row in the outbox table, or in the schedule table
' when scheduling is checked. Send routes the work by call type: a single number, the checked
' contacts of groups, a file of numbers with shared or per-row audio, or a multi-column file whose
' rows fill a text template that SAPI speaks into WAV files. The single, group and group-file
' routes pass the number and audio path through the fname and audiopath fields and then call
' QueueCall, which adds the prefix and writes the row. The multi-column readers write their rows
' themselves. The voice list in ListBox1 is filled at load and must keep GetVoices order, because
' its index selects the voice.
Imports System.Data.OleDb
Imports SpeechLib

Partial Public Class frmCompose
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' i, j and k are counters shared by several routines; k is the current worksheet row in both
    ''' Excel readers, and it starts at 2, below the header.
    ''' </summary>
    Dim i, j, k As Integer
    Dim no As Integer
    ''' <summary>
    ''' Fields of the current file row: ReadExcel fills a(0) with the number and a(1) with the audio
    ''' path, and the text readers store the comma-split line here.
    ''' </summary>
    Dim a() As String
    ''' <summary>
    ''' 1 means every row uses the audio in txtaudio1, and 2 means the second column of each row
    ''' holds its own audio path. It is set from cmbformat, which Load puts at index 0, so it is 1
    ''' by default.
    ''' </summary>
    Dim fformat As Integer
    ''' <summary>
    ''' fname and audiopath are the inputs QueueCall reads, so callers must set both before each
    ''' call; pname is filled inside QueueCall.
    ''' </summary>
    Dim pname, audiopath, fname As String
    Private sw As IO.StreamReader
    Private svsf As SpeechVoiceSpeakFlags
    ''' <summary>
    ''' Created in Load and reused by every text-to-speech routine; each routine points its
    ''' AudioOutputStream at a new file before speaking.
    ''' </summary>
    Private Svoice As SpVoice


    Private Sub ReadExcel()
        ' Starts Excel through COM automation and opens the workbook named in txtpath; rows are
        ' read from its Sheet1.
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = _
            app.Workbooks.Open(txtpath.Text)

        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            sheet = wb.Worksheets("Sheet1")
            Dim c As Integer
            ' Row 1 holds the headers, so reading starts at row 2.
            k = 2
            ' c is the number of leading columns read for a row: 1 reads column A only, and 2
            ' reads A and B.
            Select Case fformat
                Case 1  'Text
                    c = 1
                Case 2  'Audio
                    c = 2
            End Select

            Dim ii As Integer = 1
            ' Two slots, a(0) and a(1), are enough for either format.
            ReDim a(1)
            ' Rows are read until column A is empty, so a blank number ends the list even if more
            ' rows follow it.
            While sheet.Range("A" & k).Value <> Nothing
                ' j walks the column letters from A, and Chr(j) & k names the cell: j = Asc("A") +
                ' 1 with k = 5 gives B5.
                j = Asc("A")
                For i = 1 To c
                    If sheet.Range(Chr(j) & k).Value <> Nothing Then
                        a(i - 1) = sheet.Range(Chr(j) & k).Value
                    Else
                        ' An empty cell is stored as an empty string, so a value from the previous
                        ' row is not carried over.
                        a(i - 1) = ""
                    End If
                    j = j + 1
                Next

                ' For example, a row with 123 in A and C:\a.wav in B queues 123 with C:\a.wav
                ' under format 2; under format 1 every row uses txtaudio1.
                If fformat = 1 Then ' text
                    audiopath = txtaudio1.Text
                ElseIf fformat = 2 Then 'audio
                    audiopath = a(1)
                End If

                fname = a(0)
                ' One call is queued for each row, with the channel and priority chosen in group1.
                QueueCall(cmbchannel1.Text, cmbpriority1.Text)
                k = k + 1
            End While
        Finally
            ' Runs on an error too, so no Excel is left running with the workbook open.
            wb.Close()
            app.Quit()
        End Try

        sheet = Nothing
        wb = Nothing
        app = Nothing
    End Sub

    ''' <summary>Queues one call, fname to audiopath on channel with priority: into outbox, or into schedule at the chosen date and time.</summary>
    Private Sub QueueCall(ByVal channel As String, ByVal priority As String)
        ' The name is looked up with the number as it was read, before any prefix is added.
        pname = FindName(fname)
        ' The prefix is added only when it is missing: with prefix "0", "123" becomes "0123", and
        ' "0123" stays as it is.
        If txtpre.Text <> "" Then
            If Not fname.StartsWith(txtpre.Text) Then
                fname = txtpre.Text & fname
            End If
        End If

        ' Unchecked means the call goes to the outbox now; checked means it goes into schedule
        ' with the chosen date and time.
        If chkschedule.Checked = False Then
            'table outbox filename,personname,priority,audiopath,channel,status

            no = FindNextNo("outbox")

            ' OleDb fills the ? placeholders by position, not by name, so the AddWithValue order
            ' must match the column order: number, number, person name, audio path, channel, queue
            ' time, priority, then status 0.
            com = New OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", con)
            com.Parameters.AddWithValue("?", no)
            com.Parameters.AddWithValue("?", If(fname, ""))
            com.Parameters.AddWithValue("?", If(pname, ""))
            com.Parameters.AddWithValue("?", If(audiopath, ""))
            com.Parameters.AddWithValue("?", channel)
            com.Parameters.AddWithValue("?", CStr(Now))
            ' CInt throws on priority text that is not numeric; the exception reaches the Catch in
            ' sendtool_Click, and nothing is inserted for this call.
            com.Parameters.AddWithValue("?", CInt(priority))
            com.ExecuteNonQuery()
            ObjMDI.StatusStrip.Items(0).Text = "SMS Sent to Outbox."

        Else
            no = FindNextNo("schedule")

            ' Schedule rows keep the same first five columns, followed by priority, date text,
            ' time text and the status 'UnProcessed'.
            com = New OleDbCommand("insert into schedule values(?,?,?,?,?,?,?,?,'UnProcessed') ", con)
            com.Parameters.AddWithValue("?", no)
            com.Parameters.AddWithValue("?", If(fname, ""))
            com.Parameters.AddWithValue("?", If(pname, ""))
            com.Parameters.AddWithValue("?", If(audiopath, ""))
            com.Parameters.AddWithValue("?", channel)
            com.Parameters.AddWithValue("?", CInt(priority))
            ' Date and time are stored as the pickers' displayed text, so the pickers' format
            ' settings decide what gets written.
            com.Parameters.AddWithValue("?", dtpdate.Text)
            com.Parameters.AddWithValue("?", dtptime.Text)
            com.ExecuteNonQuery()
            ObjMDI.StatusStrip.Items(0).Text = "SMS Scheduled at selected Date and Time."
        End If
    End Sub

    ''' <summary>Speaks text with the voice profile into SpeechToWav\name_time.wav and returns that path; Nothing when no profile is chosen.</summary>
    Private Function TextToWav(ByVal text As String, ByVal profile As String, ByVal name As String) As String
        'code for speech to wav using text from textbox
        Dim vpname As String, rate, volume, ftype As Integer
        ' Without a profile the user is told, and Nothing is returned; every caller treats Nothing
        ' as the signal to stop before queuing.
        If profile <> "" Then
            'get profile related record and assign to pname
            com1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
            com1.Parameters.AddWithValue("?", profile)
            dr1 = com1.ExecuteReader
            ' If no profile row matches, vpname stays Nothing and rate, volume and ftype stay 0.
            If dr1.Read Then
                vpname = dr1("VPersonName")
                volume = dr1("volume")
                rate = dr1("rate")
                ftype = dr1("ftype")
            End If
            ' The reader is closed before any other command reuses the connection.
            dr1.Close()
        Else
            MsgBox("Select Profile", MsgBoxStyle.OkOnly, "Profile Selection Error")
            Return Nothing
        End If

        ' Slashes, colons and spaces in the current time text become underscores so the result is
        ' a valid file name; a time part of 10:15:30 becomes 10_15_30. Two calls with the same
        ' name within the same second produce the same path.
        Dim audiopath As String = AppPath & "\SpeechToWav\" & name & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

        Dim fs As New SpFileStream
        ' The format is set before Open so the file is created with it.
        fs.Format.Type = CType(ftype, SpeechAudioFormatType)
        fs.Open(audiopath, SpeechStreamFileMode.SSFMCreateForWrite, False)
        ' Sends speech output to the file instead of the speakers.
        Svoice.AudioOutputStream = fs
        Svoice.Rate = rate
        Svoice.Volume = volume
        ' The position of vpname in ListBox1 is used as the index into GetVoices, so ListBox1
        ' must list the installed voices in the same order that GetVoices returns them. A name
        ' not listed there picks the first voice.
        Svoice.Voice = Svoice.GetVoices("", "").Item(Math.Max(0, ListBox1.Items.IndexOf(vpname)))
        ' svsf is never assigned, so it holds 0 (SVSFDefault), and Speak returns only after all
        ' the text is written; that is why the stream can be closed on the next line.
        Svoice.Speak(text, svsf)
        fs.Close()
        Return audiopath
    End Function

    Private Sub SendSMS2Groups()
        Dim i As Integer
        Dim audiopath As String

        i = 1
        ' Starts from the audio box; each branch below sets its own value.
        audiopath = txtaudio2.Text

        Dim groupname As String
        groupname = "Groupname"

        ' The text options synthesize one WAV file that all the selected contacts share, named
        ' with the "Groupname" prefix.
        If rdoaudio2.Checked Then       'audio
            audiopath = txtaudio2.Text

        ElseIf rdotext2.Checked = True Then ' textbox
            audiopath = TextToWav(txtText2.Text, cmbpro2.Text, groupname)
            ' Nothing here means no profile was chosen, so no call is queued.
            If audiopath Is Nothing Then Exit Sub
        ElseIf rdotextf2.Checked = True Then   'textfile
            'code to display textfile contents and assign to text_to_speech variale
            sw = New IO.StreamReader(txttextf2.Text)
            Dim text_to_speech As String
            ' The whole file is read and the reader closed before speaking.
            text_to_speech = sw.ReadToEnd
            sw.Close()
            audiopath = TextToWav(text_to_speech, cmbprof2.Text, groupname)
            If audiopath Is Nothing Then Exit Sub
        End If

        Dim sgname As String
        Dim sgnames As New List(Of String)
        sgname = ""
        ' One ? placeholder is added per checked contact: three checked names give "?,?,?" and
        ' three parameters, in the same order.
        If chkcontact.CheckedItems.Count >= 1 Then
            For Each lsch In chkcontact.CheckedIndices
                If sgname = "" Then
                    sgname = "?"
                Else
                    sgname = sgname & ",?"
                End If
                sgnames.Add(CStr(chkcontact.Items(lsch)))
            Next
        End If

        ' Matching is by first name only, so every active contact whose first name is checked gets
        ' a call, whichever group that contact is in.
        com = New OleDbCommand("select * from contactmaster where active=True and firstname in (" & sgname & ") order by firstname", con)
        For Each sg In sgnames
            com.Parameters.AddWithValue("?", sg)
        Next
        dr = com.ExecuteReader
        While dr.Read
            ' The contact's mobile number becomes the number to call.
            fname = dr("mobileno")
            ' The local audiopath hides the field of the same name; copying it into Me.audiopath
            ' is what lets QueueCall see it.
            Me.audiopath = audiopath
            QueueCall(cmbchannel2.Text, cmbpriority2.Text)
        End While
        dr.Close()


    End Sub

    Private Sub cmbformat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbformat.SelectedIndexChanged
        ' Index 0 gives format 1, and index 1 gives format 2.
        If cmbformat.Text <> "" Then
            fformat = Me.cmbformat.SelectedIndex + 1
        End If
        ' With per-row audio, the shared audio box and its browse button are disabled.
        If cmbformat.SelectedIndex = 1 Then
            txtaudio1.Enabled = False
            cmbaudio1.Enabled = False
        Else
            txtaudio1.Enabled = True
            cmbaudio1.Enabled = True
        End If
    End Sub




    ''' <summary>
    ''' str holds the current line in ReadTextMulti, filename is set by sendtool_Click from txtpath3
    ''' before either multi-column reader runs, and message is the template after substitution.
    ''' </summary>
    Dim str As String
    Dim filename As String
    Dim message As String

    Private Sub ReadTextMulti()
        Dim vpname As String
        Dim volume, rate, ftype As Integer
        ' The profile is read once before the loop and applies to every row.
        If cmbprof3.Text <> "" Then
            com1 = New OleDb.OleDbCommand("select * from voiceprofile where vprofilename=?", con)
            com1.Parameters.AddWithValue("vprofilename", cmbprof3.Text)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                vpname = dr1("VPersonName")
                volume = dr1("volume")
                rate = dr1("rate")
                ftype = dr1("ftype")
            End If
            dr1.Close()
        Else
            MsgBox("Select Profile", , "Profile Selection Error")
            Exit Sub
        End If
        Dim sr As New StreamReader(filename)
        ' The first line is a header and is skipped.
        sr.ReadLine()
        While sr.EndOfStream = False
            str = sr.ReadLine
            ' This is a plain comma split with no quote handling, so a comma inside a field shifts
            ' every column after it.
            a = str.Split(",")
            ' cmbto3 holds a column letter, and its distance from A is the field index, so "C"
            ' picks a(2).
            fname = a(Asc(cmbto3.Text) - Asc("A"))
            message = txtsms3.Text
            ' Lowercase placeholders become uppercase first: Chr(i - 32) maps a (97) to A (65), so
            ' <b> becomes <B>.
            For i = Asc("a") To Asc("z")
                message = message.Replace("<" & Chr(i) & ">", "<" & Chr(i - 32) & ">")
            Next
            For i = 0 To UBound(a)
                ' Each <X> is replaced by the field at index X minus A: the template "Hi <b>" with
                ' the line "123,Sam" gives "Hi Sam".
                If message.Contains("<" & Chr(i + Asc("A")) & ">") = True Then message = message.Replace("<" & Chr(i + Asc("A")) & ">", a(i))
            Next
            Dim toconvert As String = message
            ' One WAV is written per row, named from the number passed through WavFileName,
            ' followed by the time stamp.
            Dim audiofile As String = AppPath & "\SpeechToWav\" & WavFileName(fname) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
            'Read Text To Wave 
            Dim sa As New SpFileStreamClass
            sa.Format.Type = CType(ftype, SpeechAudioFormatType)
            sa.Open(audiofile, SpeechStreamFileMode.SSFMCreateForWrite, False)
            Svoice.AudioOutputStream = sa
            Svoice.Rate = rate
            Svoice.Volume = volume
            Dim voice As SpObjectToken = Svoice.GetVoices("", "").Item(Math.Max(0, ListBox1.Items.IndexOf(vpname)))
            Svoice.Voice = voice
            Svoice.Speak(toconvert, svsf)
            sa.Close()

            ' As in QueueCall, the name is looked up before the prefix is added.
            pname = FindName(fname)

            If txtpre.Text <> "" Then
                If fname.StartsWith(txtpre.Text) = False Then fname = txtpre.Text & fname
            End If
            ' These are the same two inserts as in QueueCall, but the audio path is this row's
            ' WAV, the channel and priority come from group3, and the priority is passed as text.
            If chkschedule.Checked = False Then
                'Insert In Outbox 
                no = FindNextNo("outbox")
                com = New OleDb.OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", con)
                ' OleDb ignores the parameter names given here; only their order counts.
                com.Parameters.AddWithValue("no", no)
                com.Parameters.AddWithValue("fname", If(fname, ""))
                com.Parameters.AddWithValue("pname", If(pname, ""))
                com.Parameters.AddWithValue("audiofile", audiofile)
                com.Parameters.AddWithValue("channel", cmbchannel3.Text)
                com.Parameters.AddWithValue("sent", CStr(Now))
                com.Parameters.AddWithValue("priority", cmbpriority3.Text)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "Voice Call Sent to Outbox."
            Else
                'Insert In Schedule 
                no = FindNextNo("schedule")
                com = New OleDb.OleDbCommand("insert into schedule values(?,?,?,?,?,?,?,?,'UnProcessed') ", con)
                com.Parameters.AddWithValue("no", no)
                com.Parameters.AddWithValue("fname", If(fname, ""))
                com.Parameters.AddWithValue("pname", If(pname, ""))
                com.Parameters.AddWithValue("audiofile", audiofile)
                com.Parameters.AddWithValue("channel", cmbchannel3.Text)
                com.Parameters.AddWithValue("priority", cmbpriority3.Text)
                com.Parameters.AddWithValue("sdate", dtpdate.Text)
                com.Parameters.AddWithValue("stime", dtptime.Text)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "Voice Call Scheduled at selected Date and Time."
            End If
        End While
        sr.Close()
    End Sub

    Private Sub ReadExcelMulti()
        Dim filecolumn(20) As String
        Dim audiofile As String
        Dim app As New Microsoft.Office.Interop.Excel.Application
        ' Opens the file from txtpath3, copied into filename, and reads its Sheet1.
        Dim book As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Open(filename)
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = CType(book.Worksheets("Sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
        Dim toconvert As String
        Dim vpname As String
        Dim volume, rate, ftype As Integer
        ' Data starts at row 2, below the headers.
        k = 2
        If cmbprof3.Text <> "" Then
            com1 = New OleDb.OleDbCommand("select * from voiceprofile where vprofilename=?", con)
            com1.Parameters.AddWithValue("vprofilename", cmbprof3.Text)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                vpname = dr1("VPersonName")
                volume = dr1("volume")
                rate = dr1("rate")
                ftype = dr1("ftype")
            End If
            dr1.Close()
        Else
            MsgBox("Select Profile", , "Profile Selection Error")
            Exit Sub
        End If
        ' Rows are read until column A is empty, even when the number is in another column.
        While sheet.Range("A" & k).Value <> Nothing
            ' The number comes from the column whose letter is in cmbto3, on the current row.
            fname = sheet.Range(cmbto3.Text & k).Value
            message = txtsms3.Text
            For i = Asc("a") To Asc("z")
                message = message.Replace("<" & Chr(i) & ">", "<" & Chr(i - 32) & ">")
            Next
            For j = Asc("A") To Asc("Z") + 1
                ' Each placeholder is replaced by the cell with the same letter on the current
                ' row: <C> on row 4 takes the value of C4.
                If message.Contains("<" & Chr(j) & ">") = True Then message = message.Replace("<" & Chr(j) & ">", sheet.Range(Chr(j) & k).Value)
            Next
            toconvert = message
            audiofile = AppPath & "\SpeechToWav\" & WavFileName(fname) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
            'Read Text To Wave 
            Dim sa As New SpFileStreamClass
            sa.Format.Type = CType(ftype, SpeechAudioFormatType)
            sa.Open(audiofile, SpeechStreamFileMode.SSFMCreateForWrite, False)
            Svoice.AudioOutputStream = sa
            Svoice.Rate = rate
            Svoice.Volume = volume
            Dim voice As SpObjectToken = Svoice.GetVoices("", "").Item(Math.Max(0, ListBox1.Items.IndexOf(vpname)))
            Svoice.Voice = voice
            Svoice.Speak(toconvert, svsf)
            sa.Close()

            pname = FindName(fname)

            If txtpre.Text <> "" Then
                If fname.StartsWith(txtpre.Text) = False Then fname = txtpre.Text & fname
            End If
            If chkschedule.Checked = False Then
                'Insert In Outbox            
                no = FindNextNo("outbox")
                com = New OleDb.OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", con)
                com.Parameters.AddWithValue("no", no)
                com.Parameters.AddWithValue("fname", If(fname, ""))
                com.Parameters.AddWithValue("pname", If(pname, ""))
                com.Parameters.AddWithValue("audiofile", audiofile)
                com.Parameters.AddWithValue("channel", cmbchannel3.Text)
                com.Parameters.AddWithValue("sent", CStr(Now))
                com.Parameters.AddWithValue("priority", cmbpriority3.Text)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "Voice Call Sent to Outbox."
            Else
                no = FindNextNo("schedule")
                com = New OleDb.OleDbCommand("insert into schedule values(?,?,?,?,?,?,?,?,'UnProcessed') ", con)
                com.Parameters.AddWithValue("no", no)
                com.Parameters.AddWithValue("fname", If(fname, ""))
                com.Parameters.AddWithValue("pname", If(pname, ""))
                com.Parameters.AddWithValue("audiofile", audiofile)
                com.Parameters.AddWithValue("channel", cmbchannel3.Text)
                com.Parameters.AddWithValue("priority", cmbpriority3.Text)
                com.Parameters.AddWithValue("sdate", dtpdate.Text)
                com.Parameters.AddWithValue("stime", dtptime.Text)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "Voice Call Scheduled at selected Date and Time."
            End If
            k += 1
        End While
        ' Excel is closed only after the loop has finished.
        book.Close()
        app.Quit()

        sheet = Nothing
        book = Nothing
        app = Nothing
    End Sub

    Private Function WavFileName(ByVal value As String) As String
        ' Nothing is treated as empty, which gives an empty string.
        Dim chars() As Char = If(value, "").ToCharArray()
        Dim invalid() As Char = Path.GetInvalidFileNameChars()
        For n As Integer = 0 To chars.Length - 1
            ' Each character not allowed in a file name becomes an underscore, and the length is
            ' kept: "12/3" gives "12_3".
            If Array.IndexOf(invalid, chars(n)) >= 0 Then chars(n) = "_"c
        Next
        Return New String(chars)
    End Function

    ''' <summary>
    ''' One handler serves all six audio, text and text-file radios of both call types.
    ''' </summary>
    Private Sub rdoaudio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoaudio1.CheckedChanged, rdotext1.CheckedChanged, rdotextf1.CheckedChanged, rdoaudio2.CheckedChanged, rdotext2.CheckedChanged, rdotextf2.CheckedChanged
        CheckOption()
    End Sub

    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroup.SelectedIndexChanged
        ' Every selection change reloads the contacts, which drops any checks already made.
        FillContact()
    End Sub

    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        ' Checks or clears every contact to match chkall.
        If chkall.Checked = True Then
            For i = 0 To chkcontact.Items.Count - 1
                chkcontact.SetItemChecked(i, True)
            Next
        Else
            For i = 0 To chkcontact.Items.Count - 1
                chkcontact.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub cmdcancelsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancelsearch.Click
        txtsearch.Clear()
        ' Reloading the list also clears any contact checks.
        FillContact()
    End Sub

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        ' FindString returns the first item that begins with the search text, ignoring case, or
        ' -1; the match is selected, not checked.
        Dim i As Integer = chkcontact.FindString(txtsearch.Text)
        If i <> -1 Then chkcontact.SetSelected(i, True)
    End Sub
    Private Sub frmCompose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Svoice = New SpVoice
        ' ListBox1 keeps the voices in GetVoices order, the index the TTS routines look up.
        For Each Token As ISpeechObjectToken In Svoice.GetVoices()
            ListBox1.Items.Add(Token.GetDescription)
        Next
        ' Each profile name is added to all five profile combo boxes in a single pass over the
        ' table.
        Dim profiles() As ComboBox = {cmbpro1, cmbprof1, cmbpro2, cmbprof2, cmbprof3}
        For Each cmb As ComboBox In profiles
            cmb.Items.Clear()
        Next
        com = New OleDbCommand("select * from voiceprofile order by vprofilename", con)
        dr = com.ExecuteReader
        While dr.Read
            For Each cmb As ComboBox In profiles
                cmb.Items.Add(dr("vprofilename"))
            Next
        End While
        dr.Close()
        ' Each channel combo box starts with "Any", followed by the comma-separated entries of
        ' ChannelStr, and "Any" is preselected.
        For Each cmb As ComboBox In {cmbchannel1, cmbchannel2, cmbchannel3}
            cmb.Items.Clear()
            cmb.Items.Add("Any")
            cmb.Items.AddRange(ChannelStr.Split(","))
            cmb.SelectedIndex = 0
        Next
        com = New OleDbCommand("select * from groupmaster order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            lstGroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
        ' Setting these values raises change events: cmbformat sets fformat to 1, and the audio
        ' radios run CheckOption.
        cmbpriority1.SelectedIndex = 0
        cmbpriority2.SelectedIndex = 0
        cmbpriority3.SelectedIndex = 0
        cmbformat.SelectedIndex = 0
        cmbto3.SelectedIndex = 0
        rdoaudio1.Checked = True
        rdoaudio2.Checked = True
        ' CallType is also called directly, because checking a radio that is already checked
        ' raises no event.
        rbsingle.Checked = True
        CallType()
        ' The schedule date and time panel is usable only while chkschedule is checked.
        Panel1.Enabled = chkschedule.Checked
    End Sub

    Private Sub frmCompose_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The form is maximized every time it is activated.
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub rbsingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbsingle.CheckedChanged, rbgroup.CheckedChanged, rbgroupfile.CheckedChanged, rbmulticolumn.CheckedChanged
        CallType()
    End Sub

    ''' <summary>
    ''' Shows the panel of the checked call type in one place: group1 takes a number (single call) or a file of numbers
    ''' with one audio file or an audio file a row (group call from file), group2 the checked contacts of groups, group3
    ''' a multi-column file spoken by text-to-speech.
    ''' </summary>
    Private Sub CallType()
        group1.Visible = rbsingle.Checked Or rbgroupfile.Checked
        group2.Visible = rbgroup.Checked
        group3.Visible = rbmulticolumn.Checked
        ' The three groups share group1's position, so only the visible one shows there.
        group2.Location = group1.Location
        group3.Location = group1.Location
        For Each c As Control In New Control() {Label4, cmbformat, cmdformat, Label2, txtpath, cmdpath}
            c.Visible = rbgroupfile.Checked
        Next
        Label5.Visible = rbsingle.Checked
        txtmobileno.Visible = rbsingle.Checked
        Panel5.Visible = rbsingle.Checked
        ' The group-file readers use only audio paths, so the audio option is forced.
        If rbgroupfile.Checked Then rdoaudio1.Checked = True
    End Sub

    Private Sub chkschedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkschedule.CheckedChanged
        Panel1.Enabled = chkschedule.Checked
    End Sub

    ''' <summary>Puts the chosen file's path into the text box beside the button.</summary>
    Private Sub cmdpath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpath.Click, cmdpath3.Click, cmbaudio1.Click, cmdaudio2.Click, cmdtext1.Click, cmdtext2.Click
        Dim target As TextBox
        ' The sender picks the filter and the target box; the remaining senders, cmbaudio1 and
        ' cmdaudio2, are the audio browse buttons.
        If sender Is cmdpath Or sender Is cmdpath3 Then
            OpenFileDialog1.Filter = "Excel,CSV & Text (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt"
            target = If(sender Is cmdpath, txtpath, txtpath3)
        ElseIf sender Is cmdtext1 Or sender Is cmdtext2 Then
            OpenFileDialog1.Filter = "Text File (*.txt)|*.txt"
            target = If(sender Is cmdtext1, txttextf1, txttextf2)
        Else
            OpenFileDialog1.Filter = "Audio File (*.wav;*.mp3;*.wma)|*.wav;*.mp3;*.wma"
            target = If(sender Is cmbaudio1, txtaudio1, txtaudio2)
        End If
        ' Cleared so that the previous choice is not preset in the dialog.
        OpenFileDialog1.FileName = ""
        ' Cancel leaves the box unchanged.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then target.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub cmdformat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdformat.Click
        Dim f As New frmFileFormats
        ' Opens frmFileFormats as a child window of ObjMDI, without waiting for it to close.
        f.MdiParent = ObjMDI
        f.Show()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>Queues the calls of the checked call type, into outbox or, with Schedule Voice Call, into schedule.</summary>
    Private Sub sendtool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendtool.Click, cmdsend.Click
        ' Any exception from any route is shown in a message box, and RefreshCaption is then
        ' skipped.
        Try
            If rbsingle.Checked Then
                If txtmobileno.Text = "" Then
                    MsgBox("Please Enter Mobile No.", , "Mobile No")
                    Exit Sub
                End If
                fname = txtmobileno.Text
                If rdoaudio1.Checked Then
                    audiopath = txtaudio1.Text
                ElseIf rdotext1.Checked Then
                    audiopath = TextToWav(txtText1.Text, cmbpro1.Text, WavFileName(fname))
                Else
                    ' The text file is read whole and spoken with its own profile combo box.
                    audiopath = TextToWav(File.ReadAllText(txttextf1.Text), cmbprof1.Text, WavFileName(fname))
                End If
                ' Nothing means TextToWav found no profile chosen; the audio route always gives
                ' the box's text.
                If audiopath Is Nothing Then Exit Sub
                QueueCall(cmbchannel1.Text, cmbpriority1.Text)
            ElseIf rbgroup.Checked Then
                If chkcontact.CheckedItems.Count = 0 Then
                    MsgBox("Please Select Contacts.", , "Select Contact")
                    Exit Sub
                End If
                SendSMS2Groups()
            ElseIf rbgroupfile.Checked Then
                ' Extensions that start with ".xls", such as .xls and .xlsx, go to the Excel
                ' reader, and anything else is read as comma-separated text; LCase makes the check
                ' ignore case.
                If LCase(Path.GetExtension(txtpath.Text)).StartsWith(".xls") Then ReadExcel() Else ReadText()
            Else
                ' The filename field is how the multi-column readers get their path.
                filename = txtpath3.Text
                If LCase(Path.GetExtension(filename)).StartsWith(".xls") Then ReadExcelMulti() Else ReadTextMulti()
            End If
            RefreshCaption()
        Catch ex As Exception
            MsgBox(ex.Message, , "Error")
        End Try
    End Sub

    ''' <summary>A group call from a CSV or text file: after the header line, "number" or "number,audio path" a line, as cmbformat says.</summary>
    Private Sub ReadText()
        Dim sr As New StreamReader(txtpath.Text)
        ' The header line is skipped.
        sr.ReadLine()
        While sr.EndOfStream = False
            a = sr.ReadLine().Split(",")
            fname = a(0)
            ' Format 2 needs a comma in every line; a line without one raises an error that stops
            ' the remaining lines and reaches the message box in sendtool_Click.
            audiopath = If(fformat = 2, a(1), txtaudio1.Text)
            ' Each line is queued as soon as it is read, so lines before an error stay queued.
            QueueCall(cmbchannel1.Text, cmbpriority1.Text)
        End While
        sr.Close()
    End Sub

    ''' <summary>Shows the panel of the checked audio, text or text-file radio of each call type.</summary>
    Private Sub CheckOption()
        ' The text panels are stacked on the audio panels' positions, so whichever one is visible
        ' appears in the same place.
        PanelText1.Location = PanelAud1.Location
        PanelTextF1.Location = PanelAud1.Location
        PanelText2.Location = PanelAud2.Location
        PanelTextF2.Location = PanelAud2.Location
        PanelAud1.Visible = rdoaudio1.Checked
        PanelText1.Visible = rdotext1.Checked
        PanelTextF1.Visible = rdotextf1.Checked
        PanelAud2.Visible = rdoaudio2.Checked
        PanelText2.Visible = rdotext2.Checked
        PanelTextF2.Visible = rdotextf2.Checked
    End Sub

    ''' <summary>Lists by first name the active contacts of the groups selected in lstGroup.</summary>
    Private Sub FillContact()
        ' The list is cleared first, so when no groups are selected it stays empty.
        chkcontact.Items.Clear()
        If lstGroup.SelectedItems.Count = 0 Then Exit Sub
        ' One ? per selected group, joined by commas: two groups give "?,?", and the parameters
        ' follow in selection order.
        com = New OleDbCommand("select firstname from contactmaster where active=True and groupname in (" & String.Join(",", Enumerable.Repeat("?", lstGroup.SelectedItems.Count)) & ") order by firstname", con)
        For Each g As Object In lstGroup.SelectedItems
            com.Parameters.AddWithValue("?", CStr(g))
        Next
        dr = com.ExecuteReader
        While dr.Read
            chkcontact.Items.Add(dr("firstname"))
        End While
        dr.Close()
    End Sub
End Class
