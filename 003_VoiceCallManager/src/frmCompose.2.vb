Imports SpeechLib 'For Text To Speech
Imports System.IO

Partial Public Class frmCompose
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbchannel3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpriority3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbprof3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtsms3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbto3 As System.Windows.Forms.ComboBox
    Friend WithEvents chkall As System.Windows.Forms.CheckBox
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox

    Dim str As String
    Dim filename As String
    Dim message As String

    Private Sub ReadTextMulti()
        Dim vpname As String
        Dim volume, rate, ftype As Integer
        If cmbprof3.Text <> "" Then
            com1 = New OleDb.OleDbCommand("select * from voiceprofile where vprofilename=?", con)
            com1.Parameters.AddWithValue("vprofilename", cmbprof3.Text)
            dr1 = com1.ExecuteReader
            ' With no matching profile, vpname stays Nothing and volume, rate and ftype stay 0.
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
        ' The first line is a header row and is never turned into a call.
        sr.ReadLine()
        While sr.EndOfStream = False
            str = sr.ReadLine
            a = str.Split(",")
            ' The recipient column is chosen by letter, so "C" picks a(2); only the first
            ' character of cmbto3.Text is used.
            fname = a(Asc(cmbto3.Text) - Asc("A"))
            message = txtsms3.Text
            ' Lower-case placeholders become upper case, so "<c>" becomes "<C>" (99 - 32 = 67),
            ' and both spellings fill from the same column.
            For i = Asc("a") To Asc("z")
                message = message.Replace("<" & Chr(i) & ">", "<" & Chr(i - 32) & ">")
            Next
            For i = 0 To UBound(a)
                ' Only placeholders up to this row's last column are filled; a placeholder past
                ' the end of a short row stays in the spoken text as written.
                If message.Contains("<" & Chr(i + Asc("A")) & ">") = True Then message = message.Replace("<" & Chr(i + Asc("A")) & ">", a(i))
            Next
            Dim toconvert As String = message
            ' The time part has "/", ":" and spaces turned into "_", so names differ only per
            ' recipient and per second.
            Dim audiofile As String = AppPath & "\SpeechToWav\" & WavFileName(fname) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"
            'Read Text To Wave 
            Dim sa As New SpFileStreamClass
            ' The audio format must be set before Open, because it fixes the format of the file
            ' being created.
            sa.Format.Type = CType(ftype, SpeechAudioFormatType)
            sa.Open(audiofile, SpeechStreamFileMode.SSFMCreateForWrite, False)
            ' Speak writes into this stream, and the WAV is complete only after sa.Close.
            Svoice.AudioOutputStream = sa
            Svoice.Rate = rate
            Svoice.Volume = volume
            ' The voice is picked by vpname's position in ListBox1, so ListBox1 must list the
            ' voices in the same order that GetVoices returns them.
            Dim voice As SpObjectToken = Svoice.GetVoices("", "").Item(ListBox1.Items.IndexOf(vpname))
            Svoice.Voice = voice
            Svoice.Speak(toconvert, svsf)
            sa.Close()

            ' The name is looked up before the prefix is added, so this call must stay above the
            ' prefix step.
            pname = FindName(fname)

            If txtpre.Text <> "" Then
                ' The prefix is added only when missing, so a number that already carries it is
                ' not prefixed twice.
                If fname.StartsWith(txtpre.Text) = False Then fname = txtpre.Text & fname
            End If
            If chkschedule.Checked = False Then
                'Insert In Outbox 
                no = FindNextNo("outbox")
                ' OLE DB binds ? by position, not by name, so the parameters must be added in the
                ' table's column order; the last column is always 0.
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
                'Insert In Schedule 
                no = FindNextNo("schedule")
                ' The parameters bind by position as in the outbox insert; the last column is
                ' always 'UnProcessed'.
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
        Dim book As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Open(filename)
        ' The workbook must have a sheet named "Sheet1".
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = CType(book.Worksheets("Sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
        Dim toconvert As String
        Dim vpname As String
        Dim volume, rate, ftype As Integer
        ' Row 1 is the header, so data starts at row 2.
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
        ' Reading stops at the first row whose column A is empty, even if later rows hold data.
        While sheet.Range("A" & k).Value <> Nothing
            ' cmbto3.Text is used as a column letter, so "C" with k = 5 reads cell C5.
            fname = sheet.Range(cmbto3.Text & k).Value
            message = txtsms3.Text
            For i = Asc("a") To Asc("z")
                message = message.Replace("<" & Chr(i) & ">", "<" & Chr(i - 32) & ">")
            Next
            For j = Asc("A") To Asc("Z") + 1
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
            Dim voice As SpObjectToken = Svoice.GetVoices("", "").Item(ListBox1.Items.IndexOf(vpname))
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
        ' Closing the book and quitting Excel stops the Excel instance started above from staying
        ' open after this method.
        book.Close()
        app.Quit()

        sheet = Nothing
        book = Nothing
        app = Nothing
    End Sub

    Private Function WavFileName(ByVal value As String) As String
        ' A Nothing value gives an empty name instead of an error.
        Dim chars() As Char = If(value, "").ToCharArray()
        Dim invalid() As Char = Path.GetInvalidFileNameChars()
        For n As Integer = 0 To chars.Length - 1
            ' Each character not allowed in a file name becomes "_", so "a/b" gives "a_b".
            If Array.IndexOf(invalid, chars(n)) >= 0 Then chars(n) = "_"c
        Next
        Return New String(chars)
    End Function

    Private Sub rdoaudio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckOption()
    End Sub

    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillContact()
    End Sub

    Private Sub chkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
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

    Private Sub cmdcancelsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtsearch.Clear()
        FillContact()
    End Sub

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' FindString returns the first item that starts with the text, ignoring case, or -1 if
        ' none does.
        Dim i As Integer = chkcontact.FindString(txtsearch.Text)
        If i <> -1 Then chkcontact.SetSelected(i, True)
    End Sub
End Class
