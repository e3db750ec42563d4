''' <summary>
''' Finds the serial ports that answer an AT probe, shows each one with the channel settings stored
''' for it in portsetting, and writes the edited grid back. FindPorts builds the grid from the probe
''' first and only then overlays the stored rows, so a stored port that does not answer is not
''' listed. Saving replaces the whole table, then ReadChannels runs and an open call window
''' redisplays its channels.
''' </summary>
Public Class frmDetectDevices

    Private Sub frmDetectDevices_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Maximized
        ' Search is cleared by each opening from the menu, so the ports are probed once an opening.
        If Search = False Then
            Search = True
            FindPorts()
        End If
    End Sub

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        FindPorts()
    End Sub

    ''' <summary>Lists the serial ports that answer AT with OK, with the channel settings saved for them.</summary>
    Public Sub FindPorts()
        Cursor = Cursors.WaitCursor
        dgvports.Rows.Clear()
        For Each port As String In SerialPort.GetPortNames()
            ' A new row starts with an empty channel, which cmdsave_Click treats as unassigned.
            If Answers(port) Then dgvports.Rows.Add(port, "", Nothing, Nothing, "")
        Next
        com = New OleDbCommand("select * from portsetting", con)
        dr = com.ExecuteReader
        While dr.Read
            For Each row As DataGridViewRow In dgvports.Rows
                ' Stored settings overwrite the probed row for the same port, in grid column
                ' order: port, channel, device type, in or out, sound card.
                If row.Cells(0).Value = dr("comport") Then
                    row.SetValues(dr("comport"), dr("channel"), dr("devicetype"), dr("inorout"), dr("soundcard").ToString)
                End If
            Next
        End While
        dr.Close()
        Cursor = Cursors.Default
    End Sub

    Private Function Answers(ByVal port As String) As Boolean
        Try
            Using sp As New SerialPort(port, 9600, Parity.None, 8, StopBits.One)
                ' A port with nothing on it never answers, nor takes a write while it waits for the line.
                sp.WriteTimeout = 500
                sp.Open()
                sp.Write("AT" & vbCrLf)
                ' The reply is whatever arrived within 300 ms. Any failure to open, write or read
                ' counts as no answer.
                Threading.Thread.Sleep(300)
                Return sp.ReadExisting().Contains("OK")
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>One portsetting row per port given a channel; ChannelStr follows.</summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click, cmdnext.Click
        Dim channels As New List(Of String)
        For Each row As DataGridViewRow In dgvports.Rows
            ' In VB a Nothing cell compares equal to an empty string, so untouched cells count as
            ' empty here.
            If row.Cells(1).Value <> "" Then
                ' All checks finish before the delete, so a rejected grid leaves portsetting
                ' unchanged; e.g. two rows both on channel 1 stop at the second.
                If row.Cells(2).Value = "" Or row.Cells(3).Value = "" Or channels.Contains(row.Cells(1).Value) Then
                    MsgBox("Each channel once, with its Device Type and In / Out.", , "Channel")
                    Exit Sub
                End If
                channels.Add(row.Cells(1).Value)
            End If
        Next
        com = New OleDbCommand("delete from portsetting", con)
        com.ExecuteNonQuery()
        For Each row As DataGridViewRow In dgvports.Rows
            If row.Cells(1).Value <> "" Then
                com = New OleDbCommand("insert into portsetting values(?,?,?,?,?)", con)
                ' The cell indexes follow table column order: channel, port, sound card, device
                ' type, in or out. If turns a Nothing cell into an empty string.
                For Each i As Integer In {1, 0, 4, 2, 3}
                    com.Parameters.AddWithValue("?", If(row.Cells(i).Value, "").ToString)
                Next
                com.ExecuteNonQuery()
            End If
        Next
        ReadChannels()
        ObjMDI.StatusStrip.Items(0).Text = "Devices Saved."
        If ObjVoiceCall IsNot Nothing AndAlso Not ObjVoiceCall.IsDisposed Then ObjVoiceCall.ShowChannels()
        ' Save and Next share this handler; only Next closes the form after saving.
        If sender Is cmdnext Then Close()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Close()
    End Sub
End Class
