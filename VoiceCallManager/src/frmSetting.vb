' Loads one row of dialing and playback settings through the shared OleDb connection into the
' form's controls. Saving writes them back by emptying the settings table and inserting a single
' new row. It then copies the dial delay, default audio file, play type and play delay into shared
' variables. The audio button fills the file box only with a .wav, .mp3 or .wma path.
Imports System.Environment
Public Class frmSetting
    ''' <summary>
    ''' Holds the path picked in the file dialog between reading it and checking its extension.
    ''' </summary>
    Dim str As String
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmSetting_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        com = New OleDb.OleDbCommand("select * from settings", con)
        dr = com.ExecuteReader
        ' An empty settings table skips all of this, so every control keeps its designer value.
        If dr.Read Then
            ' A null field gives "" from ToString, so each check sends nulls to a blank or a
            ' default.
            If dr("dialdelay").ToString <> "" Then
                txtdelay.Text = dr("dialdelay")
            Else
                txtdelay.Text = ""
            End If
            If dr("defaultfile").ToString <> "" Then
                txtfile.Text = dr("defaultfile")
            Else
                txtfile.Text = ""
            End If
            If dr("PlayType").ToString <> "" Then
                cmbtype.Text = dr("PlayType")
            Else
                cmbtype.Text = ""
            End If
            If dr("playdelay").ToString <> "" Then
                txtmax.Text = dr("playdelay")
            Else
                txtmax.Text = ""
            End If
            If dr("indelay").ToString <> "" Then
                txtindelayd.Text = dr("indelay")
            Else
                txtindelayd.Text = ""
            End If
            If dr("enabledtmf").ToString <> "" Then
                chkdtmf.Checked = dr("enabledtmf")
            Else
                chkdtmf.Checked = False
            End If
            If dr("dtmfthresold").ToString <> "" Then
                txtdtmfthr.Text = dr("dtmfthresold")
            Else
                ' A null DTMF threshold and interval fall back to 60 and 2000.
                txtdtmfthr.Text = 60
            End If
            If dr("dtmfinterval").ToString <> "" Then
                txtdtmfinv.Text = dr("dtmfinterval")
            Else
                txtdtmfinv.Text = 2000
            End If
        End If
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Deleting every row first keeps the table at one row, which is the row Load reads.
        com = New OleDb.OleDbCommand("delete * from settings", con)
        com.ExecuteNonQuery()
        ' OleDb binds each ? by position, so the AddWithValue calls must follow the table's column
        ' order.
        com = New OleDb.OleDbCommand("insert into settings values (?,?,?,?,?,?,?,?) ", con)
        ' Val turns text with no leading number into 0 and "12x" into 12, so odd input saves as a
        ' number rather than failing.
        com.Parameters.AddWithValue("?", Val(txtdelay.Text))
        com.Parameters.AddWithValue("?", txtfile.Text)
        com.Parameters.AddWithValue("?", cmbtype.Text)
        com.Parameters.AddWithValue("?", Val(txtmax.Text))
        com.Parameters.AddWithValue("?", Val(txtindelayd.Text))
        com.Parameters.AddWithValue("?", chkdtmf.Checked)
        com.Parameters.AddWithValue("?", Val(txtdtmfthr.Text))
        com.Parameters.AddWithValue("?", Val(txtdtmfinv.Text))
        com.ExecuteNonQuery()
        MsgBox("Record Saved", , "Save")
        DDelay = Val(txtdelay.Text)
        DefAudio = txtfile.Text
        PlayType = cmbtype.Text
        PDelay = Val(txtmax.Text)
    End Sub

    Private Sub cmdaudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav,*.mp3,*.wma)|*.wav;*.mp3;*.wma"
        ' A cancelled dialog then leaves an empty name, and txtfile keeps its file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        str = OpenFileDialog1.FileName
        Dim ext As String
        If str <> "" Then
            Try
                ' For "C:\a\song.MP3" this yields "mp3"; a name with no dot gives index 0, the
                ' whole path, which then fails the check.
                ext = LCase(str.Substring(str.LastIndexOf(".") + 1))
                If ext = "wav" Or ext = "mp3" Or ext = "wma" Then
                    txtfile.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox(ex.ToString & vbNewLine & ex.Message)
            End Try
        End If
    End Sub
End Class
