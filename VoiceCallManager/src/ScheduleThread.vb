''' <summary>
''' The schedule worker that MDIParent.StartSchedule runs on its own thread: until scheduleflag is
''' set, each UnProcessed schedule row whose date and time have come is put into outbox and marked
''' Processed. Paused rows wait.
''' </summary>
Public Class ScheduleThread
    Dim tcon1 As New OleDbConnection(ConStr)

    Public Sub Run()
        If tcon1.State = ConnectionState.Closed Then tcon1.Open()
        While scheduleflag = False
            MoveDueCalls()
            Thread.Sleep(1000)
        End While
        tcon1.Close()
    End Sub

    Public Sub MoveDueCalls()
        Dim due As New List(Of Object())
        Dim tcom1 As New OleDbCommand("select * from schedule where status='UnProcessed' order by autono", tcon1)
        Dim tdr1 As OleDbDataReader = tcom1.ExecuteReader
        While tdr1.Read
            Dim due1 As Date
            If Date.TryParse(tdr1("ScheduleDate") & " " & tdr1("ScheduleTime"), due1) AndAlso due1 <= Now Then
                due.Add(New Object() {tdr1("AutoNo"), tdr1("MobileNo"), tdr1("PersonName"), tdr1("AudioPath"), tdr1("Channel"), tdr1("Priority")})
            End If
        End While
        tdr1.Close()
        For Each row As Object() In due
            ' The same row as the other outbox producers write: number, name, audio, channel, now, priority, no message id.
            Dim tcom2 As New OleDbCommand("insert into outbox values(?,?,?,?,?,?,?,0) ", tcon1)
            tcom2.Parameters.AddWithValue("?", FindNextNo("outbox"))
            For i As Integer = 1 To 4
                tcom2.Parameters.AddWithValue("?", row(i))
            Next
            tcom2.Parameters.AddWithValue("?", CStr(Now))
            tcom2.Parameters.AddWithValue("?", row(5))
            tcom2.ExecuteNonQuery()
            Dim tcom3 As New OleDbCommand("update schedule set status='Processed' where autono=?", tcon1)
            tcom3.Parameters.AddWithValue("?", row(0))
            tcom3.ExecuteNonQuery()
        Next
    End Sub
End Class
