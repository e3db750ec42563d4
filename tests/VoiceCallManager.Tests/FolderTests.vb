Imports System.IO
Imports System.Windows.Forms
Imports VoiceCallManager
Imports Xunit

''' <summary>
''' Ticks the item at the given index, which is the state the forms' toolbar actions read to pick
''' the rows they act on.
''' </summary>
<Collection("database")>
Public Class FolderTests
    Private Shared Sub Check(ByVal lsv As ListView, ByVal index As Integer)
        lsv.Items(index).Checked = True
    End Sub

    <Fact>
    Public Sub OutboxOpensOnItsFirstPageAndNextShowsTheSecond()
        OpenMain()
        ' Starts with a single outbox row whose autono is 1.
        Exec("insert into outbox values(1,'9000000001','Ann','a.wav','Channel1',?,1,0)", CStr(Now))
        ' Each pass copies every row with autono raised by 1 << i, so the table doubles each time.
        ' Pass 0 adds row 2, pass 1 adds 3–4, and pass 9 adds 513–1024, giving 1024 rows with
        ' distinct autonos.
        For i As Integer = 0 To 9
            Exec("insert into outbox select autono+?,mobileno,personname,audiopath,channel,createddttm,priority,messageid from outbox", 1 << i)
        Next
        Dim f As New frmOutbox With {.MdiParent = ObjMDI}
        f.Show()
        ' The first page holds 1000 rows, and the label is compared exactly as the form writes it,
        ' "&" included.
        Assert.Equal("1 To & 1000", f.lblrec.Text)
        f.cmdnext.PerformClick()
        ' The second page holds the 24 rows left over, since 1024 − 1000 = 24.
        Assert.Equal("1001 To & 1024", f.lblrec.Text)
        Assert.Equal(24, f.lsvoutbox.Items.Count)
        ' A search starts on its own first page.
        f.serachtool.PerformClick()
        ' Every seeded copy shares this number prefix, so the search matches all 1024 rows. It
        ' still shows page one rather than staying on page two, where Next had left the list.
        f.txtmobile.Text = "9000"
        f.cmdsearch.PerformClick()
        Assert.Equal("1 To & 1000", f.lblrec.Text)
        ' All shows every row on one page, which Next leaves as it is.
        f.alltool.PerformClick()
        f.cmdnext.PerformClick()
        Assert.Equal(1024, f.lsvoutbox.Items.Count)
        f.Close()
        ' Hides the main window this test opened; the next test's OpenMain makes a new one.
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub OutboxSearchNarrowsTheListExportAndDelete()
        ' The fresh folder returned here is where the export file is written.
        Dim dir As String = OpenMain()
        Exec("insert into outbox values(1,'9000000001','Ann','a.wav','Channel1',?,1,0)", CStr(Now))
        ' The comma in the name checks that the CSV export quotes such a field.
        Exec("insert into outbox values(2,'9111111111','Bob, Jr','b.wav','Channel2',?,2,0)", CStr(Now))
        Dim f As New frmOutbox With {.MdiParent = ObjMDI}
        f.Show()
        Assert.Equal(2, f.lsvoutbox.Items.Count)
        f.serachtool.PerformClick()
        ' One date alone is no search; text that is no date is left out of it.
        f.txtdtfrom.Text = "01/01/2020"
        ' Exactly one message box opens, with that caption, and the list is left as it was.
        Assert.Equal({"Enter Details"}, Answering(Sub() f.cmdsearch.PerformClick()))
        f.txtdtto.Text = "later"
        f.txtmobile.Text = "9111"
        f.cmdsearch.PerformClick()
        ' Only the second row's number carries 9111, so the list narrows to it.
        Assert.Equal(1, f.lsvoutbox.Items.Count)
        Dim csv As String = Path.Combine(dir, "outbox.csv")
        ' The save dialog is given the csv path.
        Answering(Sub() f.exporttool.PerformClick(), csv)
        Dim lines() As String = File.ReadAllLines(csv)
        ' The file is a header plus the single row in the narrowed list, so export follows the
        ' search and not the whole table.
        Assert.Equal(2, lines.Length)
        ' Only the field holding a comma is wrapped in double quotes.
        Assert.StartsWith("9111111111,""Bob, Jr"",b.wav,", lines(1))
        Check(f.lsvoutbox, 0)
        ' The delete confirmation is answered Yes.
        Assert.Equal({"Delete"}, Answering(Sub() f.deletetool.PerformClick()))
        ' Only the ticked row (autono 2) is removed; row 1, hidden by the search, survives.
        Assert.Equal({"1"}, Rows("select autono from outbox"))
        f.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub SuccessAndFailResendACopyToOutboxAndFailExportsItsColumns()
        Dim dir As String = OpenMain()
        Exec("insert into success values(1,'9000000001','Ann','a.wav','Any','Channel1',?,3,?,2,10,True,'CALL_END',' ',0,'1')", CStr(Now), CStr(Now))
        Exec("insert into fail values(1,'9222222222','Cy','c.wav','Any','Channel1',?,4,?,5,'BUSY','User busy, try later',0)", CStr(Now), CStr(Now))
        Dim s As New frmSent With {.MdiParent = ObjMDI}
        s.Show()
        Check(s.lsvsend, 0)
        ' Copies the ticked success row into the outbox.
        s.resendtool.PerformClick()
        Dim fl As New frmFailure With {.MdiParent = ObjMDI}
        fl.Show()
        ' Sub-item 11 of the failure list holds the reason column.
        Assert.Equal("BUSY", fl.lsvsend.Items(0).SubItems(11).Text)
        Check(fl.lsvsend, 0)
        fl.resendtool.PerformClick()
        ' Resent copies get fresh autonos in the order of resending. They keep the source row's
        ' number, name, audio, channel value and priority (3 and 4), not the channel the call
        ' actually used.
        Assert.Equal({"1|9000000001|Ann|a.wav|Any|3", "2|9222222222|Cy|c.wav|Any|4"}, Rows("select autono,mobileno,personname,audiopath,channel,priority from outbox order by autono"))
        fl.serachtool.PerformClick()
        fl.txtdtto.Text = "01/01/2030"
        ' A to-date alone is refused, just like a from-date alone on the outbox.
        Assert.Equal({"Enter Details"}, Answering(Sub() fl.cmdsearch.PerformClick()))
        fl.txtmobile.Text = "9222"
        fl.cmdsearch.PerformClick()
        Dim csv As String = Path.Combine(dir, "fail.csv")
        Answering(Sub() fl.exporttool.PerformClick(), csv)
        Dim lines() As String = File.ReadAllLines(csv)
        ' The header names the eleven exported columns in file order.
        Assert.Equal("Mobile No,PersonName,Audio Path,Channel,ProcessByChannel,Create Date Time,Priority,Call Date Time,Call Setup Duration,Reason,Detail", lines(0))
        Assert.StartsWith("9222222222,Cy,c.wav,Any,Channel1,", lines(1))
        ' Detail contains a comma, so it is quoted.
        Assert.EndsWith(",BUSY,""User busy, try later""", lines(1))
        s.Close() : fl.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub ScheduleRowsArePausedResumedAndExportedAndOnlyDueUnpausedOnesMoveToOutbox()
        Dim dir As String = OpenMain()
        ' Rows 1 and 3 fall due a minute ago and row 2 in an hour. Date and time are stored as
        ' separate texts in MM/dd/yyyy and HH:mm:ss.
        Dim past As Date = Now.AddMinutes(-1), later As Date = Now.AddHours(1)
        For Each r As Object() In {New Object() {1, "9000000001", past}, New Object() {2, "9000000002", later}, New Object() {3, "9000000003", past}}
            Exec("insert into schedule values(?,?,'P','a.wav','Any',2,?,?,'UnProcessed')", r(0), r(1), CDate(r(2)).ToString("MM/dd/yyyy"), CDate(r(2)).ToString("HH:mm:ss"))
        Next
        Exec("insert into schedule values(4,'9000000004','P','a.wav','Any',2,'','','UnProcessed')")
        Dim f As New frmSchedule With {.MdiParent = ObjMDI}
        f.Show()
        Check(f.lsvschedule, 0)
        Check(f.lsvschedule, 2)
        ' A row with no date or time is left as it is.
        Check(f.lsvschedule, 3)
        ' Pauses the ticked rows 1 and 3 (list indexes 0 and 2).
        f.pausetool.PerformClick()
        ' Row 4 is removed so the status lists below cover rows 1–3 only.
        Exec("delete from schedule where autono=4")
        Assert.Equal({"Pause", "UnProcessed", "Pause"}, Rows("select status from schedule order by autono"))
        Check(f.lsvschedule, 0)
        ' Only row 1, ticked again, resumes. Row 3 stays paused, so ticks from before the pause no
        ' longer apply.
        f.resumetool.PerformClick()
        Assert.Equal({"UnProcessed", "UnProcessed", "Pause"}, Rows("select status from schedule order by autono"))
        Dim csv As String = Path.Combine(dir, "schedule.csv")
        Answering(Sub() f.exporttool.PerformClick(), csv)
        ' After the header, each exported line equals a table row in autono order with its eight
        ' fields joined by commas.
        Assert.Equal(Rows("select mobileno,personname,audiopath,channel,priority,scheduledate,scheduletime,status from schedule order by autono").Select(Function(r) r.Replace("|", ",")), File.ReadAllLines(csv).Skip(1))
        ObjMDI.StartSchedule()
        ' Polls up to 50 × 100 ms, about 5 s, for the scheduler to process row 1, ending early
        ' once it has.
        For i As Integer = 1 To 50
            If Rows("select status from schedule where autono=1")(0) = "Processed" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ObjMDI.StopSchedule()
        ' Row 2 is not yet due and row 3 is paused, so both keep their status.
        Assert.Equal({"Processed", "UnProcessed", "Pause"}, Rows("select status from schedule order by autono"))
        ' Only the due, unpaused row reaches the outbox, with autono 1 and messageid 0.
        Assert.Equal({"1|9000000001|P|a.wav|Any|2|0"}, Rows("select autono,mobileno,personname,audiopath,channel,priority,messageid from outbox"))
        f.Close()
        ObjMDI.Hide()
    End Sub
End Class
