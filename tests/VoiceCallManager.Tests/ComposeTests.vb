Imports System.IO
Imports System.Windows.Forms
Imports VoiceCallManager
Imports Xunit

''' <summary>
''' The shared "database" collection makes xUnit run these tests one after another, never in
''' parallel with other classes in that collection.
''' </summary>
<Collection("database")>
Public Class ComposeTests
    ''' <summary>
    ''' Set by Compose from the folder OpenMain returns, so later steps can write input files beside
    ''' the database.
    ''' </summary>
    Private dir As String

    ''' <summary>A database with a 16 kHz 16-bit mono profile "P", group Sales of Ann and Bob, and Compose open.</summary>
    Private Function Compose() As frmCompose
        dir = OpenMain()
        ' The spoken-text test expects the queued WAV path to contain SpeechToWav, so the folder
        ' is made before any send.
        Directory.CreateDirectory(Path.Combine(dir, "SpeechToWav"))
        ChannelStr = "Channel1"
        ' This row pairs the format text with number 18, the same number the multi-column test
        ' gives its reference stream; the single-call test expects its output as 16000/16/1.
        Exec("insert into voiceprofile values('P','English_(Great_Britain)',0,100,'16kHz 16 Bit Mono',18)")
        ' The group's count of 2 matches the two contacts inserted next.
        Exec("insert into groupmaster values('Sales',2)")
        Exec("insert into contactmaster values('Ann','Lee','9000000001','Sales',True)")
        Exec("insert into contactmaster values('Bob','Ray','9000000002','Sales',True)")
        Dim f As New frmCompose With {.MdiParent = ObjMDI}
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Reads three fields of a canonical WAV header: sample rate at offset 24, bits per sample at
    ''' 34 and channel count at 22. For example, 16 kHz 16-bit mono gives "16000/16/1".
    ''' </summary>
    Private Shared Function WavFormat(ByVal file As String) As String
        Dim b() As Byte = IO.File.ReadAllBytes(file)
        Return BitConverter.ToInt32(b, 24) & "/" & BitConverter.ToInt16(b, 34) & "/" & BitConverter.ToInt16(b, 22)
    End Function

    <Fact>
    Public Sub AVoiceProfileIsAddedWithItsFormatNumberAndEdited()
        OpenMain()
        Dim f As New frmVoiceProfile With {.MdiParent = ObjMDI}
        f.Show()
        ' A profile can only use a voice the combo offers, so the installed voice must be listed
        ' first.
        Assert.Contains("English_(Great_Britain)", f.cmbvoice.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        f.addtool1.PerformClick()
        f.txtprofilename.Text = "Slow"
        f.cmbvoice.Text = "English_(Great_Britain)"
        f.cmbrate.Text = "-5"
        f.cmbvolume.Text = "80"
        ' The stored row below expects index 14 to save as '16kHz 16 Bit Mono' with number 18.
        f.cmbformat.SelectedIndex = 14
        ' A complete profile must save with nothing for Answering to report.
        Assert.Empty(Answering(Sub() f.savetool1.PerformClick()))
        Assert.Equal({"Slow|English_(Great_Britain)|-5|80|16kHz 16 Bit Mono|18"}, Rows("select * from voiceprofile"))
        ' Edit works on the checked item, so the only row is checked first.
        f.lsvvprofile.Items(0).Checked = True
        f.edittool1.PerformClick()
        f.cmbrate.Text = "2"
        Assert.Empty(Answering(Sub() f.savetool1.PerformClick()))
        ' The profile name stays as the key; only the rate changes.
        Assert.Equal({"Slow|2"}, Rows("select vprofilename,rate from voiceprofile"))
        f.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub SingleCallsQueueAnAudioFileAndASpokenText()
        Dim f As frmCompose = Compose()
        f.txtmobileno.Text = "9000000001"
        ' The audio path is queued as entered; the file need not exist.
        f.txtaudio1.Text = "/tmp/a.wav"
        f.cmbpriority1.Text = "5"
        f.cmdsend.PerformClick()
        ' Expected row: autono 1, channel Any, priority 5 and message id 0.
        Assert.Equal({"1|9000000001|Ann Lee|/tmp/a.wav|Any|5|0"}, Rows("select autono,mobileno,personname,audiopath,channel,priority,messageid from outbox"))
        f.rdotext1.Checked = True
        f.txtText1.Text = "Hello there"
        ' Text mode with no profile chosen is refused and queues nothing, which is why the next
        ' queued call is autono 2.
        Assert.Equal({"Profile Selection Error"}, Answering(Sub() f.cmdsend.PerformClick()))
        f.cmbpro1.Text = "P"
        f.cmdsend.PerformClick()
        Dim wav As String = Rows("select audiopath from outbox where autono=2")(0)
        Assert.Contains("SpeechToWav", wav)
        ' The spoken WAV must be in the profile's format.
        Assert.Equal("16000/16/1", WavFormat(wav))
        ' At 16000 samples × 2 bytes = 32000 bytes per second, more than 16000 bytes means over
        ' half a second of sound. Backslashes are turned into "/" before the stored path is
        ' opened.
        Assert.True(New FileInfo(wav.Replace("\", "/")).Length > 16000)
        f.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub AGroupCallGoesToTheCheckedContactsAndIsScheduled()
        Dim f As frmCompose = Compose()
        f.rbgroup.Checked = True
        ' Selecting the first group fills chkcontact with its members.
        f.lstGroup.SetSelected(0, True)
        Assert.Equal({"Ann", "Bob"}, f.chkcontact.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        f.txtaudio2.Text = "/tmp/a.wav"
        ' Sending with no contact checked is refused.
        Assert.Equal({"Select Contact"}, Answering(Sub() f.cmdsend.PerformClick()))
        ' Only index 1, the second contact, is checked, so only that number is scheduled.
        f.chkcontact.SetItemChecked(1, True)
        f.chkschedule.Checked = True
        ' The row stores dtpdate.Text and dtptime.Text as displayed, so the expectation reads the
        ' same texts back instead of formatting the date itself.
        f.dtpdate.Value = New Date(2030, 1, 2, 10, 30, 0)
        f.dtptime.Value = New Date(2030, 1, 2, 10, 30, 0)
        f.cmdsend.PerformClick()
        Assert.Equal({"1|9000000002|Bob Ray|/tmp/a.wav|Any|1|" & f.dtpdate.Text & "|" & f.dtptime.Text & "|UnProcessed"}, Rows("select * from schedule"))
        ' A scheduled send goes to schedule as UnProcessed and leaves outbox empty.
        Assert.Empty(Rows("select * from outbox"))
        f.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub AGroupCallFromFileReadsBothFormatsFromCsvAndExcel()
        Dim f As frmCompose = Compose()
        f.rbgroupfile.Checked = True
        ' The "Mobile No" header is not queued, and a number with no contact gets an empty name.
        File.WriteAllLines(Path.Combine(dir, "n.csv"), {"Mobile No", "9000000001", "9111111111"})
        f.txtpath.Text = Path.Combine(dir, "n.csv")
        f.txtaudio1.Text = "/tmp/all.wav"
        f.cmdsend.PerformClick()
        ' The second format takes each row's audio file, here from a workbook.
        Dim xlsx As String = Path.Combine(dir, "n.xlsx")
        ' The workbook is copied so that saving it leaves the shipped file unchanged.
        File.Copy(Path.Combine(Application.StartupPath, "Data", "DummyGroup.xlsx"), xlsx)
        Dim book = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(xlsx)
        ' Written as a Double because Excel keeps numeric cells as doubles; it must come back as
        ' 9222222222 with no decimals.
        book.ActiveSheet.Range("A2").Value = 9222222222.0
        book.ActiveSheet.Range("B2").Value = "/tmp/own.wav"
        book.Save()
        ' Format index 1 reads the audio path from each row's column B.
        f.cmbformat.SelectedIndex = 1
        f.txtpath.Text = xlsx
        f.cmdsend.PerformClick()
        ' In autono order, the CSV pass is queued first with the shared audio, then the workbook
        ' row with its own.
        Assert.Equal({"9000000001|Ann Lee|/tmp/all.wav", "9111111111||/tmp/all.wav", "9222222222||/tmp/own.wav"}, Rows("select mobileno,personname,audiopath from outbox order by autono"))
        f.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub AMultiColumnFileSpeaksItsRowsWithThePlaceholdersFilled()
        Dim f As frmCompose = Compose()
        f.rbmulticolumn.Checked = True
        File.WriteAllLines(Path.Combine(dir, "m.csv"), {"Name,City,Mobile", "Ann,Pune,9000000001"})
        f.txtpath3.Text = Path.Combine(dir, "m.csv")
        ' Column letter C names the third column, Mobile. The placeholders <a> and <B> take
        ' columns A and B, whatever their case, so the text becomes "hi Ann from Pune".
        f.cmbto3.Text = "C"
        f.txtsms3.Text = "hi <a> from <B>"
        f.cmbprof3.Text = "P"
        ' The prefix is put in front of the number: 9000000001 becomes 919000000001.
        f.txtpre.Text = "91"
        f.cmdsend.PerformClick()
        Dim row() As String = Rows("select mobileno,personname,audiopath from outbox")(0).Split("|"c)
        ' The person's name is still found from the contact whose number lacks the prefix.
        Assert.Equal({"919000000001", "Ann Lee"}, row.Take(2))
        ' The same text spoken directly gives the same samples.
        Dim expected As String = Path.Combine(dir, "expected.wav")
        Dim v As New SpeechLib.SpVoice, s As New SpeechLib.SpFileStream
        ' The same format number as profile P, so the two files can be compared byte for byte,
        ' header included.
        s.Format.Type = 18
        s.Open(expected, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
        v.AudioOutputStream = s
        ' The voice is picked by the description that matches the profile's voice text.
        v.Voice = v.GetVoices().Cast(Of SpeechLib.ISpeechObjectToken).First(Function(t) t.GetDescription() = "English_(Great_Britain)")
        v.Speak("hi Ann from Pune")
        Assert.Equal(File.ReadAllBytes(expected), File.ReadAllBytes(row(2).Replace("\", "/")))
        f.Close()
        ObjMDI.Hide()
    End Sub
End Class
