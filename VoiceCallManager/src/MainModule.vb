' Shared state and helpers for the whole application: one OleDb connection to an Access database,
' shared command and reader variables, open form instances, worker thread handles and fixed-size
' arrays. Connect must run before any query helper, since they all use con. The query helpers
' reassign module-level command and reader variables rather than using locals, so a caller cannot
' rely on those variables still holding its own command or reader after such a call. The text
' helpers cut long messages into pieces and write each piece to the first unused numbered file
' name.
Imports System
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Threading
Imports System.Data.OleDb
Imports System.Math
Imports System.Data

Module MainModule
    Public con As New OleDbConnection
    ''' <summary>
    ''' Shared command and reader slots: ReadChannels and RefreshCaption reassign com and dr,
    ''' FindNextNo reassigns com2 and dr2, and FindName reassigns com6 and dr6.
    ''' </summary>
    Public com, com1, com2, com5, com6 As OleDbCommand
    Public dr, dr1, dr2, dr5, dr6 As OleDbDataReader
    Public da As OleDbDataAdapter

    Public Dia As Dialog
    Public Dia1 As Dialog1
    Public Dia2 As Dialog2

    Public ObjContact As frmContact
    Public ObjGroup As frmGroup
    Public ObjCompose As frmCompose
    Public ObjFormat As frmFormats
    Public ObjFileFormat As frmFileFormats
    Public ObjInbox As frmInbox
    Public ObjOutbox As frmOutbox
    Public ObjSent As frmSent
    Public ObjFailure As frmFailure
    Public ObjSchedule As frmSchedule
    Public ObjDetectDevice As frmDetectDevices
    Public ObjVoiceCall As frmStartVoiceCall
    Public ObjVoicePrfl As frmVoiceProfile
    Public ObjHttpSettings As frmHttpSettings
    Public ObjUserMgt As frmUserManagement
    Public http As RedCorona.Net.HttpServer
    Public http_flag As Boolean = False

    Public ObjGroupAudio As frmGroupToAudio
    Public ObjGroupSelAudio As frmGroupToAudio1

    Public ObjForwardGroup As ForwardGroup
    Public ObjForwordDirectory As frmForwardFromDir
    Public ObjAboutUs As frmAboutUs1

    Public ObjMDI As MDIParent

    Public ObjDirOutbox As frmOutboxDirectory
    Public ObjWebOutbox As frmOutboxWeb

    Public ObjSetting As frmSetting
    Public ObjReplyURL As frmReplyURL
    Public ObjSimMap As frmSimCardMap
    Public ObjSMSSetting As frmSMSSetting
    Public ObjActivate As frmActivate

    Public thrSchedule As System.Threading.Thread
    Public objSchThr As ScheduleThread

    Public thrDOutbox As System.Threading.Thread
    Public objDOutbox As DirOutboxClass

    Public thrFOutbox As System.Threading.Thread
    Public objFOutbox As ForwardOutboxClass

    Public ScreenW, ScreenH As Integer
    Public Mode As String
    Public FormatIndex As Integer
    Public DDelay, PDelay As Integer

    Public MainMobile, MainMessage As String
    Public scheduleflag, Search, dOutFlag, WebReadFlag, fOutFlag As Boolean
    Public ConStr, AppPath, DefAudio, PlayType, ChannelStr As String


    ''' <summary>
    ''' An upper bound of 32 gives each array 33 slots, indexed 0 through 32.
    ''' </summary>
    Public thrWebRead(32) As Thread
    Public objWebRead(32) As WebRead

    ''' <summary>
    ''' An upper bound of 10 gives this array and each array below 11 slots, indexed 0 through 10.
    ''' </summary>
    Public thrVoiceCall(10) As Thread
    Public objVoiceCallClass(10) As VoiceCallClass

    Public VoiceLog(10) As String
    Public Voiceflag(10) As Boolean
    Public MobNo(10) As String
    Public AFile(10) As String
    Public Status(10) As String
    Public Durtn(10) As Integer
    Public ObjPBSignal(10) As String
    Public ObjMobNo(10) As String
    Public isRegisteredUser As Boolean
    ''' <summary>The licence component, created by the splash; Register, UnRegister and Activate use it.</summary>
    Public Licence As Object

    ''' <summary>ChannelStr: the channel names that portsetting holds, in order, separated by commas.</summary>
    Public Sub ReadChannels()
        Dim channels As New List(Of String)
        ' Sorting by channel fixes the order of names in ChannelStr, and with no rows it holds no
        ' names.
        com = New OleDbCommand("select channel from portsetting order by channel", con)
        dr = com.ExecuteReader
        While dr.Read
            channels.Add(dr("channel"))
        End While
        dr.Close()
        ChannelStr = String.Join(",", channels)
    End Sub

    ''' <summary>
    ''' An open connection is closed first, so Connect can be called again to reopen it on the same
    ''' path.
    ''' </summary>
    Public Sub Connect()
        Dim ss As String
        If con.State = ConnectionState.Open Then
            con.Close()
        End If
        ' A \bin\debug part of the startup path is dropped regardless of case, so
        ' ...\VoiceCallManager\bin\Debug becomes ...\VoiceCallManager and a debug build finds the
        ' same data folder.
        AppPath = Replace(Application.StartupPath, "\bin\debug", "", , , CompareMethod.Text)
        ss = AppPath & "\data\VoiceData.mdb"
        ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ss
        con.ConnectionString = ConStr
        con.Open()

    End Sub


    ''' <summary>
    ''' Each single quote is doubled so the text can sit inside a quoted SQL literal, so it's
    ''' becomes it''s.
    ''' </summary>
    Public Function Rep(ByVal s As String) As String
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The highest autono is found by sorting in descending order and reading the first row, and
    ''' one is added to it: a top value of 41 gives 42, and an empty table gives 1. The table name
    ''' is pasted into the SQL, and the number is not reserved until a row using it is written.
    ''' </summary>
    Public Function FindNextNo(ByVal tblname As String) As Integer
        com2 = New OleDbCommand("select autono from " & tblname & " order by autono desc", con)
        dr2 = com2.ExecuteReader
        If dr2.Read = False Then
            FindNextNo = 0
        Else
            FindNextNo = dr2.Item("autono")
        End If
        dr2.Close()
        FindNextNo = FindNextNo + 1
    End Function

    ''' <summary>
    ''' The % appears only in front of mob, so the match is on numbers ending with mob: 9876543210
    ''' matches a stored 919876543210. The first match gives first and last name joined by a space
    ''' and then trimmed, and no match gives an empty string.
    ''' </summary>
    Public Function FindName(ByVal mob As String) As String
        Dim tmp As String = ""
        com6 = New OleDbCommand("select * from contactmaster where mobileno like ? ", con)
        com6.Parameters.AddWithValue("?", "%" & mob)
        dr6 = com6.ExecuteReader
        If dr6.Read = True Then
            tmp = dr6("firstname") & " " & dr6("lastname")
            tmp = tmp.Trim
        End If
        dr6.Close()
        Return tmp
    End Function


    ''' <summary>
    ''' Only the last ten characters of a longer number are kept before 91 is put in front:
    ''' +919876543210 returns 919876543210, and 12345 returns 9112345.
    ''' </summary>
    Public Function Add91(ByVal mobno As String) As String
        Dim tmpmob, tmp As String
        tmpmob = mobno
        If tmpmob.Length > 10 Then
            tmp = tmpmob.Substring(tmpmob.Length - 10)
        Else
            tmp = tmpmob
        End If
        tmp = "91" & tmp
        Return tmp
    End Function

    ''' <summary>
    ''' Row counts of five tables are shown on the buttons and labels of ObjMDI, which must already
    ''' exist. A count of zero shows the bare caption, and any other count is added in brackets.
    ''' </summary>
    Public Sub RefreshCaption()
        Dim x As Integer
        com = New OleDbCommand("select count(*) from outbox", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.cmdoutbox.Text = "Outbox (" & x & ")"
        Else
            ObjMDI.cmdoutbox.Text = "Outbox"
        End If

        com = New OleDbCommand("select count(*) from inbox", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.cmdinbox.Text = "Inbox (" & x & ")"
        Else
            ObjMDI.cmdinbox.Text = "Inbox"
        End If

        com = New OleDbCommand("select count(*) from fail", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.cmdfailure.Text = "Fail (" & x & ")"
        Else
            ObjMDI.cmdfailure.Text = "Fail"
        End If

        com = New OleDbCommand("select count(*) from success", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.cmdsent.Text = "Success (" & x & ")"
        Else
            ObjMDI.cmdsent.Text = "Success"
        End If

        ' The day match compares text: the column formatted as a Jet short date against today's
        ' date turned into a string, so both sides must render the same short date pattern. Outbox
        ' and inbox use createddttm, while fail and success use CallDttm.
        com = New OleDbCommand("select count(*) from outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.lblout.Text = "Today (" & x & ")"
        Else
            ObjMDI.lblout.Text = "Today"
        End If

        com = New OleDbCommand("select count(*) from inbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.lblin.Text = "Today (" & x & ")"
        Else
            ObjMDI.lblin.Text = "Today"
        End If

        com = New OleDbCommand("select count(*) from fail where Format (CallDttm, 'Short Date') ='" & Now.Date & "'", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.lblfail.Text = "Today (" & x & ")"
        Else
            ObjMDI.lblfail.Text = "Today"
        End If

        com = New OleDbCommand("select count(*) from success where Format (CallDttm, 'Short Date') ='" & Now.Date & "'", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.lblsuc.Text = "Today (" & x & ")"
        Else
            ObjMDI.lblsuc.Text = "Today"
        End If

        com = New OleDbCommand("select count(*) from schedule", con)
        x = com.ExecuteScalar
        If Not x = 0 Then
            ObjMDI.cmdschedule.Text = "Schedule (" & x & ")"
        Else
            ObjMDI.cmdschedule.Text = "Schedule"
        End If
    End Sub

    ''' <summary>
    ''' Text of up to 160 characters goes to Generate whole. Longer text goes in pieces, in order,
    ''' under the same base name, so with no earlier files they land in name.txt, name_1.txt,
    ''' name_2.txt. Errors are shown with their stack trace and are not rethrown.
    ''' </summary>
    Public Sub GenerateSMS(ByVal path As String, ByVal filename As String, ByVal message As String)
        Dim i As Integer
        Dim t, temp As String
        Try
            If message.Length > 160 Then
                temp = message
                While temp.Length > 0
                    If temp.Length > 160 Then
                        ' The first 159 characters are scanned for the last space, so each piece
                        ' is at most 158 characters. The remainder keeps that space at its start.
                        ' For example, 300 characters with a space at index 150 give a
                        ' 150-character piece and a 150-character remainder. With no space after
                        ' the first character, the piece is the first 159 characters.
                        t = temp.Substring(0, 159)
                        i = t.LastIndexOf(" ")
                        If i <= 0 Then i = 159
                        t = temp.Substring(0, i)
                        temp = temp.Substring(i)
                    Else
                        t = temp
                        temp = ""
                    End If
                    Generate(path, filename, t)
                End While
            Else
                Generate(path, filename, message)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub


    ''' <summary>
    ''' The message goes to path &amp; fname &amp; .txt, or to the first free fname_1.txt,
    ''' fname_2.txt and so on, so with out.txt and out_1.txt present it goes to out_2.txt. The path
    ''' is joined as plain text and needs its trailing separator.
    ''' </summary>
    Public Sub Generate(ByVal path As String, ByVal fname As String, ByVal message As String)
        Dim i As Integer
        Dim flag As Boolean
        If fileexist(path & fname & ".txt") = True Then
            i = i + 1
            flag = False
            While flag = False
                If fileexist(path & fname & "_" & i & ".txt") = False Then
                    Dim s As StreamWriter
                    s = New StreamWriter(path & fname & "_" & i & ".txt")
                    s.Write(message)
                    flag = True
                    s.Close()
                Else
                    i = i + 1
                End If
            End While
        Else
            Dim s As StreamWriter
            s = New StreamWriter(path & fname & ".txt")
            s.Write(message)
            s.Close()
        End If
    End Sub

    ''' <summary>A field of a comma-separated line: in quotes, its own quotes doubled, when it holds a comma or a quote.</summary>
    Public Function CsvField(ByVal s As String) As String
        ' For example, a,"b becomes "a,""b".
        If s.Contains(",") Or s.Contains("""") Then Return """" & s.Replace("""", """""") & """"
        Return s
    End Function

    ''' <summary>The path itself when no file has it, else the first free name_1, name_2 ... before its extension.</summary>
    Public Function FreeFileName(ByVal fname As String) As String
        Dim i As Integer
        FreeFileName = fname
        While File.Exists(FreeFileName)
            i = i + 1
            ' Each try inserts the suffix into the original name before its last dot, so suffixes
            ' never pile up: report.csv gives report_1.csv, then report_2.csv. The name needs a
            ' dot.
            FreeFileName = fname.Insert(fname.LastIndexOf("."), "_" & i)
        End While
    End Function

    Public Function fileexist(ByVal f As String) As Boolean
        Dim fi As System.IO.FileInfo
        fi = New System.IO.FileInfo(f)
        If fi.Exists Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Every carriage return and line feed is removed, so lines join with nothing between them.
    ''' </summary>
    Public Function RepSplChar(ByVal s As String) As String
        s = s.Replace(Chr(13), "")
        s = s.Replace(Chr(10), "")
        s = s.Replace(Chr(13) & Chr(10), "")
        Return s
    End Function

    ''' <summary>
    ''' The sender must be a ComboBox. The caret position is taken as the length of the typed
    ''' prefix, which is compared without regard to case against the start of each item.
    ''' </summary>
    Sub AutoCompleteCombo(ByVal sender As Object)
        Dim s As String
        Dim iCount As Integer
        Dim iSel As Integer
        Dim curComboBox As ComboBox
        Dim bFound As Boolean

        curComboBox = CType(sender, ComboBox)
        s = curComboBox.Text
        iSel = curComboBox.SelectionStart

        If iSel <> 0 Then
            bFound = False
            For iCount = 0 To curComboBox.Items.Count - 1
                ' On the first match the text becomes the whole item and the caret returns to its
                ' place, so the completed part follows the caret: typing de before the item Delhi
                ' gives Delhi with the caret at 2.
                If UCase(Mid(CType(curComboBox.Items(iCount), String), 1, iSel)) = UCase(Mid(s, 1, iSel)) Then
                    curComboBox.Text = CType(curComboBox.Items(iCount), String)
                    curComboBox.SelectionStart = iSel
                    bFound = True
                    Exit For
                End If
            Next
            ' With no match, the character just before the caret is removed and the caret moves
            ' back one, so dx becomes d. A caret at 0 changes nothing.
            If Not bFound Then
                curComboBox.Text = Mid$(s, 1, iSel - 1) + Mid$(s, iSel + 1)
                curComboBox.SelectionStart = iSel - 1
            End If
        End If
    End Sub


End Module
