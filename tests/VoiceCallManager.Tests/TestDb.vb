Imports System.IO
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

    Sub Exec(ByVal sql As String, ParamArray values() As Object)
        ' The program's own OleDbCommand (the database stand-in compiled into it).
        Dim c As Object = Activator.CreateInstance(GetType(MDIParent).Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, con)
        For Each v As Object In values
            c.Parameters.AddWithValue("?", v)
        Next
        c.ExecuteNonQuery()
    End Sub
End Module
