Imports System.Data.OleDb
Imports SpeechLib
Partial Public Class frmCompose
    Inherits System.Windows.Forms.Form

    Dim i, j, k As Integer
    Dim no As Integer
    Dim a() As String
    Dim fformat As Integer
    Dim pname, audiopath, fname As String
    Private sw As IO.StreamReader
    Private svsf As SpeechVoiceSpeakFlags
    Private Svoice As SpVoice

    Friend WithEvents cmbformat As System.Windows.Forms.ComboBox
    Friend WithEvents txtpath As System.Windows.Forms.TextBox
    Friend WithEvents chkschedule As System.Windows.Forms.CheckBox
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtptime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbpriority1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbchannel1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtaudio1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbaudio1 As System.Windows.Forms.Button
    Friend WithEvents cmbprof2 As System.Windows.Forms.ComboBox
    Friend WithEvents txttextf2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbpro2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtText2 As System.Windows.Forms.TextBox
    Friend WithEvents txtaudio2 As System.Windows.Forms.TextBox
    Friend WithEvents rdoaudio2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotextf2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdotext2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbpriority2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbchannel2 As System.Windows.Forms.ComboBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents txtpre As System.Windows.Forms.TextBox
    Friend WithEvents chkcontact As System.Windows.Forms.CheckedListBox

    Private Sub ReadExcel()
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = _
            app.Workbooks.Open(txtpath.Text)

        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
        sheet = wb.Worksheets("Sheet1")
        Dim c As Integer
        k = 2
        ' c is the number of columns read per row: 1 for text format, 2 for audio format.
        Select Case fformat
            Case 1  'Text
                c = 1
            Case 2  'Audio
                c = 2
        End Select

        Dim ii As Integer = 1
        ' Row 1 is taken as a header. Reading stops at the first row whose column A is empty.
        While sheet.Range("A" & k).Value <> Nothing
            ' Columns are walked by character code, so A holds the number and, in audio format, B
            ' holds that row's audio path.
            j = Asc("A")
            For i = 1 To c
                If sheet.Range(Chr(j) & k).Value <> Nothing Then
                    a(i - 1) = sheet.Range(Chr(j) & k).Value
                Else
                    a(i - 1) = ""
                End If
                j = j + 1
            Next

            ' In text format every row shares the one audio file from txtaudio1.
            If fformat = 1 Then ' text
                audiopath = txtaudio1.Text
            ElseIf fformat = 2 Then 'audio
                audiopath = a(1)
            End If

            fname = a(0)

            ' The name is looked up with the number as read, before any prefix is added.
            pname = FindName(fname)
            If txtpre.Text <> "" Then
                ' The prefix is added only when missing, so numbers that already carry it are not
                ' doubled.
                If Not fname.StartsWith(txtpre.Text) Then
                    fname = txtpre.Text & fname
                End If
            End If

            If chkschedule.Checked = False Then
                'table outbox filename,personname,priority,audiopath,channel,status

                no = FindNextNo("outbox")

                ' OLE DB binds "?" by position, so values must be added in the table's column
                ' order: number, number called, person name, audio path, channel, queue time,
                ' priority, then the fixed 0.
                com = New OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", con)
                com.Parameters.AddWithValue("?", no)
                com.Parameters.AddWithValue("?", If(fname, ""))
                com.Parameters.AddWithValue("?", If(pname, ""))
                com.Parameters.AddWithValue("?", If(audiopath, ""))
                com.Parameters.AddWithValue("?", cmbchannel1.Text)
                com.Parameters.AddWithValue("?", CStr(Now))
                ' CInt fails if the priority box is empty or not a whole number.
                com.Parameters.AddWithValue("?", CInt(cmbpriority1.Text))
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "SMS Sent to Outbox."

            Else
                ' Each inserted row takes its own next number, one FindNextNo call per insert.
                no = FindNextNo("schedule")

                ' Here priority comes before date and time, unlike the outbox order, and the last
                ' column is fixed to 'UnProcessed'.
                com = New OleDbCommand("insert into schedule values(?,?,?,?,?,?,?,?,'UnProcessed') ", con)
                com.Parameters.AddWithValue("?", no)
                com.Parameters.AddWithValue("?", If(fname, ""))
                com.Parameters.AddWithValue("?", If(pname, ""))
                com.Parameters.AddWithValue("?", If(audiopath, ""))
                com.Parameters.AddWithValue("?", cmbchannel1.Text)
                com.Parameters.AddWithValue("?", CInt(cmbpriority1.Text))
                com.Parameters.AddWithValue("?", dtpdate.Text)
                com.Parameters.AddWithValue("?", dtptime.Text)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "SMS Scheduled at selected Date and Time."
            End If
            k = k + 1
        End While

        wb.Close()
        app.Quit()

        sheet = Nothing
        wb = Nothing
        app = Nothing
    End Sub

    Private Sub SendSMS2Groups()
        Dim i As Integer
        Dim audiopath As String

        i = 1
        Me.audiopath = txtaudio2.Text

        Dim groupname As String
        groupname = "Groupname"

        If rdoaudio2.Checked Then       'audio
            audiopath = txtaudio2.Text

        ElseIf rdotext2.Checked = True Then ' textbox
            Dim text_to_speech As String = txtText2.Text
            'code for speech to wav using text from textbox
            Dim vpname As String, rate, volume, ftype As Integer
            If cmbpro2.Text <> "" Then
                'get profile related record and assign to pname
                com1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
                com1.Parameters.AddWithValue("?", cmbpro2.Text)
                dr1 = com1.ExecuteReader
                ' If no profile row matches, rate, volume and ftype keep their default of 0.
                If dr1.Read Then
                    vpname = dr1("VPersonName")
                    volume = dr1("volume")
                    rate = dr1("rate")
                    ftype = dr1("ftype")
                End If
                dr1.Close()
            Else
                MsgBox("Select Profile", MsgBoxStyle.OkOnly, "Profile Selection Error")
                Exit Sub
            End If

            ' Slashes, colons and spaces in the current time become underscores so the time can
            ' sit in a file name. Names differ only per second.
            audiopath = AppPath & "\SpeechToWav\" & groupname & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

            Dim fs As New SpFileStream
            ' The stream format is set before Open so the wave file is created in the profile's
            ' format.
            fs.Format.Type = CType(ftype, SpeechAudioFormatType)
            fs.Open(audiopath, SpeechStreamFileMode.SSFMCreateForWrite, False)
            ' Pointing the voice at the file stream makes Speak write the wave file instead of
            ' playing aloud.
            Svoice.AudioOutputStream = fs
            Svoice.Rate = rate
            Svoice.Volume = volume
            ' The position of vpname in ListBox1 is used as the index into GetVoices, so ListBox1
            ' must list the installed voices in the same order that GetVoices returns them.
            Svoice.Voice = Svoice.GetVoices("", "").Item(ListBox1.Items.IndexOf(vpname))
            Svoice.Speak(text_to_speech, svsf)
            fs.Close()
        ElseIf rdotextf2.Checked = True Then   'textfile
            'code to display textfile contents and assign to text_to_speech variale
            sw = New IO.StreamReader(txttextf2.Text)
            Dim text_to_speech As String
            text_to_speech = sw.ReadToEnd
            sw.Close()

            Dim vpname As String, rate, volume, ftype As Integer
            If cmbprof2.Text <> "" Then
                'get profile related record
                com1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
                com1.Parameters.AddWithValue("?", cmbprof2.Text)
                dr1 = com1.ExecuteReader
                If dr1.Read Then
                    vpname = dr1("VPersonName")
                    volume = dr1("volume")
                    rate = dr1("rate")
                    ftype = dr1("ftype")
                End If
                dr1.Close()
            Else
                MsgBox("Select Profile", MsgBoxStyle.OkOnly, "Profile Selection Error")
                Exit Sub
            End If
            audiopath = AppPath & "\SpeechToWav\" & groupname & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

            Dim fs As New SpFileStream
            fs.Format.Type = CType(ftype, SpeechAudioFormatType)
            fs.Open(audiopath, SpeechStreamFileMode.SSFMCreateForWrite, False)
            Svoice.AudioOutputStream = fs
            Svoice.Rate = rate
            Svoice.Volume = volume
            Svoice.Voice = Svoice.GetVoices("", "").Item(ListBox1.Items.IndexOf(vpname))
            Svoice.Speak(text_to_speech, svsf)
            fs.Close()
        End If

        Dim sgname As String
        Dim sgnames As New List(Of String)
        sgname = ""
        If chkcontact.CheckedItems.Count >= 1 Then
            For Each lsch In chkcontact.CheckedIndices
                ' One "?" placeholder is built per checked contact, and the values are added below
                ' in the same order, so the placeholders and sgnames must stay in step.
                If sgname = "" Then
                    sgname = "?"
                Else
                    sgname = sgname & ",?"
                End If
                sgnames.Add(CStr(chkcontact.Items(lsch)))
            Next
        End If

        com = New OleDbCommand("select * from contactmaster where active=True and firstname in (" & sgname & ") order by firstname", con)
        For Each sg In sgnames
            com.Parameters.AddWithValue("?", sg)
        Next
        dr = com.ExecuteReader
        While dr.Read
            fname = dr("mobileno")
            pname = FindName(fname)
            If txtpre.Text <> "" Then
                If Not fname.StartsWith(txtpre.Text) Then
                    fname = txtpre.Text & fname
                End If
            End If
            If chkschedule.Checked = False Then
                'table outbox filename,personname,priority,audiopath,channel,status
                no = FindNextNo("outbox")
                com = New OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", con)
                com.Parameters.AddWithValue("?", no)
                com.Parameters.AddWithValue("?", If(fname, ""))
                com.Parameters.AddWithValue("?", If(pname, ""))
                ' If no message option is checked, audiopath stays Nothing and an empty path is
                ' stored.
                com.Parameters.AddWithValue("?", If(audiopath, ""))
                com.Parameters.AddWithValue("?", cmbchannel2.Text)
                com.Parameters.AddWithValue("?", CStr(Now))
                com.Parameters.AddWithValue("?", CInt(cmbpriority2.Text))
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "SMS Sent to Outbox."
            Else
                no = FindNextNo("schedule")
                com = New OleDbCommand("insert into schedule values(?,?,?,?,?,?,?,?,'UnProcessed') ", con)
                com.Parameters.AddWithValue("?", no)
                com.Parameters.AddWithValue("?", If(fname, ""))
                com.Parameters.AddWithValue("?", If(pname, ""))
                com.Parameters.AddWithValue("?", If(audiopath, ""))
                com.Parameters.AddWithValue("?", cmbchannel2.Text)
                com.Parameters.AddWithValue("?", CInt(cmbpriority2.Text))
                com.Parameters.AddWithValue("?", dtpdate.Text)
                com.Parameters.AddWithValue("?", dtptime.Text)
                com.ExecuteNonQuery()
                ObjMDI.StatusStrip.Items(0).Text = "SMS Scheduled at selected Date and Time."
            End If
        End While
        dr.Close()


    End Sub

    Private Sub cmbformat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbformat.SelectedIndexChanged
        If cmbformat.Text <> "" Then
            ' Index 0 maps to format 1 (text) and index 1 to format 2 (audio). fformat is left
            ' unchanged while the box is empty.
            fformat = Me.cmbformat.SelectedIndex + 1
        End If
        ' Audio format takes each row's path from the sheet, so the shared audio box and its
        ' button are disabled.
        If cmbformat.SelectedIndex = 1 Then
            txtaudio1.Enabled = False
            cmbaudio1.Enabled = False
        Else
            txtaudio1.Enabled = True
            cmbaudio1.Enabled = True
        End If
    End Sub

End Class
