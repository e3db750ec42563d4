' Stand-in for the OLE DB client and the Jet engine, which do not exist here (Mono's System.Data.OleDb throws
' "OleDb is not implemented"). Compiled into the program, it defines the System.Data.OleDb types the program calls
' and hands on to SQLite through Mono.Data.Sqlite: Jet SQL is rewritten for SQLite (positional ? parameters,
' #date# literals, Format(x,'Short Date'), delete * from, select top N, [select ...;]. derived tables), dates kept
' as culture text compare as dates (collation JETDATE), and booleans read back as Boolean.
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend Inner As SqliteConnection
        Public Property ConnectionString As String

        ''' <summary>Jet's Format and the date collation, registered once for every SQLite connection.</summary>
        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetFormat))
            SqliteFunction.RegisterFunction(GetType(JetDate))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        ''' <summary>Opens the file that Data Source names; a missing one is made from the schema script beside it.</summary>
        Public Sub Open()
            Dim file As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\", "/")
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Inner = New SqliteConnection("Data Source=" & file & ";Version=3;Default Timeout=30;Journal Mode=WAL")
            Inner.Open()
            Using c As SqliteCommand = Inner.CreateCommand()
                c.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000;"
                c.ExecuteNonQuery()
                If isNew Then
                    c.CommandText = IO.File.ReadAllText(Path.ChangeExtension(file, ".sql"))
                    c.ExecuteNonQuery()
                End If
            End Using
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, Optional connection As OleDbConnection = Nothing)
            CommandText = cmdText : Me.Connection = connection
        End Sub

        ''' <summary>The SQLite command for this Jet command; the parameters bind by position, as OLE DB's do.</summary>
        Private Function Prepare() As SqliteCommand
            Dim c As SqliteCommand = Connection.Inner.CreateCommand()
            c.CommandText = Jet.Translate(CommandText)
            For i As Integer = 0 To Parameters.Count - 1
                c.Parameters.AddWithValue("@p" & i, Jet.ToSqlite(Parameters(i).Value))
            Next
            Return c
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using c As SqliteCommand = Prepare()
                Return New OleDbDataReader(c.ExecuteReader())
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Prepare()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                Return If(r.Read(), r.GetValue(0), Nothing)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Reads every row when the command runs and closes the SQLite statement at once: as under Jet, a reader left
    ''' open holds no lock and no snapshot (an open SQLite statement would pin its connection to an old WAL snapshot).
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly names As New List(Of String), isBoolean As New List(Of Boolean), rows As New List(Of Object())
        Private row As Integer = -1

        Friend Sub New(inner As SqliteDataReader)
            Using inner
                For i As Integer = 0 To inner.FieldCount - 1
                    names.Add(inner.GetName(i))
                    isBoolean.Add(inner.GetDataTypeName(i).ToUpperInvariant() = "BOOLEAN")
                Next
                While inner.Read()
                    Dim values(inner.FieldCount - 1) As Object
                    inner.GetValues(values)
                    rows.Add(values)
                End While
            End Using
        End Sub

        Public Function Read() As Boolean
            row += 1
            Return row < rows.Count
        End Function

        Public Sub Close()
            row = rows.Count
        End Sub

        Public ReadOnly Property FieldCount As Integer
            Get
                Return names.Count
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Public Function GetName(i As Integer) As String
            Return names(i)
        End Function

        ''' <summary>A column's value as Jet gives it: BOOLEAN columns as Boolean, whole numbers as Integer where they fit.</summary>
        Public Function GetValue(i As Integer) As Object
            Dim v As Object = rows(row)(i)
            If Convert.IsDBNull(v) Then Return v
            If isBoolean(i) Then Return Convert.ToInt64(v) <> 0
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Public Function GetString(i As Integer) As String
            Return Convert.ToString(GetValue(i))
        End Function

        Public Function IsDBNull(i As Integer) As Boolean
            Return Convert.IsDBNull(rows(row)(i))
        End Function

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return GetValue(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
    End Class

    ''' <summary>Rewrites Jet SQL for SQLite.</summary>
    Friend Module Jet
        Function Translate(sql As String) As String
            ' Outside string literals: ? becomes @pN, #date# becomes 'date'.
            Dim sb As New StringBuilder, n As Integer = 0, quoted As Boolean = False
            For Each ch As Char In sql
                If ch = "'"c Then quoted = Not quoted
                If Not quoted AndAlso ch = "?"c Then
                    sb.Append("@p" & n) : n += 1
                ElseIf Not quoted AndAlso ch = "#"c Then
                    sb.Append("'")
                Else
                    sb.Append(ch)
                End If
            Next
            Dim s As String = sb.ToString()
            s = Regex.Replace(s, "\bdelete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bFormat\s*\(", "JETFORMAT(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\[\s*(select\b[^\[\]]*?);?\s*\]\.", "($1)", RegexOptions.IgnoreCase)
            ' select top N ... becomes select ... limit N, at the end of the select's own scope.
            Dim m As Match = Regex.Match(s, "\bselect\s+top\s+(-?\d+)\s+", RegexOptions.IgnoreCase)
            While m.Success
                Dim depth As Integer = 0, i As Integer = m.Index + m.Length
                While i < s.Length
                    If s(i) = "("c Then depth += 1
                    If s(i) = ")"c Then depth -= 1
                    If depth < 0 OrElse (depth = 0 AndAlso s(i) = ";"c) Then Exit While
                    i += 1
                End While
                s = s.Substring(0, m.Index) & "select " & s.Substring(m.Index + m.Length, i - m.Index - m.Length) & " limit " & Math.Max(0, CInt(m.Groups(1).Value)) & s.Substring(i)
                m = Regex.Match(s, "\bselect\s+top\s+(-?\d+)\s+", RegexOptions.IgnoreCase)
            End While
            Return s
        End Function

        ''' <summary>Dates go in as the culture text the program writes elsewhere, booleans as 1/0.</summary>
        Function ToSqlite(v As Object) As Object
            If TypeOf v Is DateTime Then Return CStr(v)
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            Return v
        End Function

        ''' <summary>A date written as culture text or as M/d/yyyy, or Nothing.</summary>
        Function ParseDate(v As Object) As DateTime?
            Dim d As DateTime
            Dim s As String = Convert.ToString(v)
            If DateTime.TryParse(s, d) OrElse DateTime.TryParse(s, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function
    End Module

    ''' <summary>Jet's Format(value, 'Short Date'): the date part as the program writes Now.Date.</summary>
    <SqliteFunction(Name:="JETFORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As DateTime? = ParseDate(args(0))
            If d Is Nothing Then Return args(0)
            If Convert.ToString(args(1)).ToLowerInvariant() = "short date" Then Return CStr(d.Value.Date)
            Return Microsoft.VisualBasic.Format(d.Value, Convert.ToString(args(1)))
        End Function
    End Class

    ''' <summary>Compares two values as dates when both read as dates, else as text.</summary>
    <SqliteFunction(Name:="JETDATE", FuncType:=FunctionType.Collation)>
    Friend Class JetDate
        Inherits SqliteFunction

        Public Overrides Function Compare(param1 As String, param2 As String) As Integer
            Dim a As DateTime? = ParseDate(param1), b As DateTime? = ParseDate(param2)
            If a IsNot Nothing AndAlso b IsNot Nothing Then Return a.Value.CompareTo(b.Value)
            Return String.Compare(param1, param2, StringComparison.Ordinal)
        End Function
    End Class

End Namespace
