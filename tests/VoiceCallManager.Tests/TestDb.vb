Imports System.IO
Imports System.Windows.Forms
Imports VoiceCallManager

''' <summary>A fresh database, made from the program's schema in a folder of its own, opened on the shared connection.</summary>
Module TestDb
    Function Open() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "vcm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "data"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "VoiceData.sql"), Path.Combine(dir, "data", "VoiceData.sql"))
        If con.State = ConnectionState.Open Then con.Close()
        AppPath = dir
        ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dir & "\data\VoiceData.mdb"
        con.ConnectionString = ConStr
        con.Open()
        Return dir
    End Function

    ''' <summary>A fresh database with the main window open on it, as the program starts.</summary>
    Function OpenMain() As String
        Dim dir As String = Open()
        ObjMDI = New MDIParent
        ObjMDI.Show()
        Return dir
    End Function

    Sub Exec(ByVal sql As String, ParamArray values() As Object)
        Command(sql, values).ExecuteNonQuery()
    End Sub

    ''' <summary>The rows of a query, each as its fields joined with "|".</summary>
    Function Rows(ByVal sql As String, ParamArray values() As Object) As List(Of String)
        Dim r As Object = Command(sql, values).ExecuteReader(), list As New List(Of String)
        While r.Read()
            Dim f As New List(Of String)
            For i As Integer = 0 To r.FieldCount - 1
                f.Add(r(i).ToString())
            Next
            list.Add(String.Join("|", f))
        End While
        r.Close()
        Return list
    End Function

    ''' <summary>The rows of a query once it has at least count of them, or after 20 s whatever it has.</summary>
    Function WaitFor(ByVal sql As String, Optional ByVal count As Integer = 1) As List(Of String)
        For i As Integer = 1 To 200
            If Rows(sql).Count >= count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Rows(sql)
    End Function

    ''' <summary>The repository's root folder (the tests run from tests/*/bin/Debug/net48).</summary>
    Function Root() As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
    End Function

    ''' <summary>
    ''' The modem stand-in (BSNL 3G, its log in dir) on a pseudo-terminal linked at link, once the link is there; args
    ''' (caller and call seconds) follow the log file.
    ''' </summary>
    Function StartModem(ByVal link As String, ByVal dir As String, Optional ByVal args As String = "") As Process
        Dim modem As Process = Process.Start("socat", "PTY,link=" & link & ",raw,echo=0 ""EXEC:mono " & Root() & "/stubs/Modem/bin/Debug/net48/Modem.exe BSNL_3G 404450000000001 " & dir & "/modem.log " & args & """")
        For i As Integer = 1 To 50
            If File.Exists(link) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return modem
    End Function

    ' The program's own OleDbCommand (the database stand-in compiled into it).
    Private Function Command(ByVal sql As String, ByVal values() As Object) As Object
        Dim c As Object = Activator.CreateInstance(GetType(MDIParent).Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, con)
        For Each v As Object In values
            c.Parameters.AddWithValue("?", v)
        Next
        Return c
    End Function

    ''' <summary>
    ''' Runs act while every message box that opens is answered (Yes where offered) and every file dialog is given
    ''' file; returns the message boxes' captions.
    ''' </summary>
    Function Answering(ByVal act As Action, Optional ByVal file As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None Then
                                       seen.Add(f.Text)
                                       f.DialogResult = If(f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Yes"), DialogResult.Yes, DialogResult.OK)
                                   ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                                       Dim all As List(Of Control) = AllControls(f)
                                       all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                       all.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(AllControls(child))
        Next
        Return list
    End Function
End Module
