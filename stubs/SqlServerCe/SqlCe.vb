' Stand-in for System.Data.SqlServerCe (SQL Server Compact, Windows-only): the same classes over SQLite (Mono.Data.Sqlite).
Imports System.Data.Common
Imports System.Globalization
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' SQL Server (Compact) SQL to SQLite SQL, for this stand-in and the SQL Server one. Datetime columns
    ''' (declared types) hold text yyyy-MM-dd HH:mm:ss: text literals meeting them (INSERT column/value
    ''' pairs, comparisons) are turned into it. IDENTITY and INFORMATION_SCHEMA.TABLES become SQLite's.
    ''' </summary>
    Public Class SqlCeSqlTranslator
        Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared ReadOnly rxToken As New Regex("'(?:[^']|'')*'|\[[^\]]*\]|""[^""]*""|[\w.]+|<>|!=|<=|>=|\S", RegexOptions.Compiled)
        Private Shared ReadOnly rxIdentity As New Regex("\bint\s+IDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?\s+PRIMARY\s+KEY", RegexOptions.IgnoreCase)
        Private ReadOnly cn As DbConnection
        Private dateCols As HashSet(Of String)

        Public Sub New(ByVal connection As DbConnection)
            cn = connection
        End Sub

        ''' <summary>Names of every column declared with a date type, in any table.</summary>
        Public Function DateColumns() As HashSet(Of String)
            If dateCols IsNot Nothing Then Return dateCols
            Dim cols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using cmd As DbCommand = cn.CreateCommand()
                cmd.CommandText = "SELECT p.name FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type='table' AND upper(p.type) LIKE '%DATE%'"
                Using r As DbDataReader = cmd.ExecuteReader()
                    While r.Read()
                        cols.Add(r.GetString(0))
                    End While
                End Using
            End Using
            dateCols = cols
            Return cols
        End Function

        Public Function Translate(ByVal sql As String) As String
            If Regex.IsMatch(sql, "^\s*(CREATE|ALTER|DROP)\b", RegexOptions.IgnoreCase) Then
                dateCols = Nothing
                Return rxIdentity.Replace(sql, "INTEGER PRIMARY KEY AUTOINCREMENT")
            End If
            Dim cols As HashSet(Of String) = DateColumns()
            Dim tokens As New List(Of Match)(rxToken.Matches(sql).Cast(Of Match)())
            Dim repl As New Dictionary(Of Integer, String)
            For i As Integer = 0 To tokens.Count - 1
                Dim t As String = tokens(i).Value
                If t.Equals("INFORMATION_SCHEMA.TABLES", StringComparison.OrdinalIgnoreCase) Then
                    repl(i) = "(SELECT name AS TABLE_NAME FROM sqlite_master WHERE type='table')"
                ElseIf (t = "=" OrElse t = "<>" OrElse t = "!=" OrElse t = "<" OrElse t = ">" OrElse t = "<=" OrElse t = ">=") AndAlso i > 0 AndAlso i < tokens.Count - 1 Then
                    If cols.Contains(Column_Name(tokens(i - 1).Value)) Then Date_Literal(tokens, i + 1, repl)
                    If cols.Contains(Column_Name(tokens(i + 1).Value)) Then Date_Literal(tokens, i - 1, repl)
                ElseIf t.Equals("VALUES", StringComparison.OrdinalIgnoreCase) Then
                    ' INSERT INTO table (c1, c2, ...) VALUES (v1, v2, ...): pair the lists by position.
                    Dim names As New List(Of String)
                    Dim j As Integer = i - 1
                    If tokens(j).Value <> ")" Then Continue For
                    j -= 1
                    While j > 0 AndAlso tokens(j).Value <> "("
                        If tokens(j).Value <> "," Then names.Insert(0, Column_Name(tokens(j).Value))
                        j -= 1
                    End While
                    Dim k As Integer = i + 2
                    For Each name As String In names
                        If k + 1 >= tokens.Count Then Exit For
                        If cols.Contains(name) AndAlso (tokens(k + 1).Value = "," OrElse tokens(k + 1).Value = ")") Then Date_Literal(tokens, k, repl)
                        Dim depth As Integer = 0
                        While k < tokens.Count AndAlso Not (depth = 0 AndAlso (tokens(k).Value = "," OrElse tokens(k).Value = ")"))
                            If tokens(k).Value = "(" Then depth += 1
                            If tokens(k).Value = ")" Then depth -= 1
                            k += 1
                        End While
                        k += 1
                    Next
                End If
            Next
            Dim sb As New Text.StringBuilder(sql)
            For Each i As Integer In repl.Keys.OrderByDescending(Function(x) x)
                sb.Remove(tokens(i).Index, tokens(i).Length).Insert(tokens(i).Index, repl(i))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>A value bound as a parameter: dates become the stored text form.</summary>
        Public Shared Function To_Sqlite_Value(ByVal value As Object) As Object
            If TypeOf value Is DateTime Then Return CDate(value).ToString(DateFormat, CultureInfo.InvariantCulture)
            If value Is Nothing Then Return DBNull.Value
            Return value
        End Function

        Private Shared Function Column_Name(ByVal token As String) As String
            Return token.Substring(token.LastIndexOf("."c) + 1).Trim("["c, "]"c, """"c)
        End Function

        Private Shared Sub Date_Literal(ByVal tokens As List(Of Match), ByVal i As Integer, ByVal repl As Dictionary(Of Integer, String))
            Dim t As String = tokens(i).Value
            Dim d As New DateTime(1900, 1, 1)
            If t.Length < 2 OrElse t(0) <> "'"c Then Exit Sub
            ' '' is 1900/01/01 0:00:00, as SQL Server takes it.
            If t.Trim("'"c, " "c).Length > 0 AndAlso Not DateTime.TryParse(t.Substring(1, t.Length - 2).Replace("''", "'"), d) Then Exit Sub
            repl(i) = "'" & d.ToString(DateFormat, CultureInfo.InvariantCulture) & "'"
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable
        Friend ReadOnly Cn As SqliteConnection
        Friend ReadOnly Translator As SqlCeSqlTranslator

        Public Sub New(ByVal connectionString As String)
            Cn = New SqliteConnection("Data Source=" & SqlCeEngine.File_Path(connectionString) & ";FailIfMissing=True")
            Translator = New SqlCeSqlTranslator(Cn)
        End Sub

        Public Sub Open()
            Cn.Open()
        End Sub

        Public Sub Close()
            Cn.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Cn.Dispose()
        End Sub
    End Class

    Public Enum ResultSetOptions
        None = 0
        Updatable = 1
        Scrollable = 2
    End Enum

    Public Class SqlCeParameterCollection
        Friend ReadOnly Cmd As New SqliteCommand()

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As DbParameter
            ' Dates are bound as yyyy-MM-dd HH:mm:ss text and Nothing as DBNull, whereas SQL
            ' Server Compact binds a DateTime parameter as a datetime value.
            Return Cmd.Parameters.AddWithValue(parameterName, SqlCeSqlTranslator.To_Sqlite_Value(value))
        End Function
    End Class

    Public Class SqlCeCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As SqlCeConnection
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, Optional ByVal connection As SqlCeConnection = Nothing)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Private Function Sqlite_Command() As SqliteCommand
            Parameters.Cmd.Connection = Connection.Cn
            Parameters.Cmd.CommandText = Connection.Translator.Translate(CommandText)
            Return Parameters.Cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite_Command().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Sqlite_Command().ExecuteScalar()
        End Function

        Public Function ExecuteReader() As DbDataReader
            Return Sqlite_Command().ExecuteReader()
        End Function

        ''' <summary>
        ''' The options are ignored and the set is a forward-only reader, so rows can be neither
        ''' scrolled back nor updated, unlike SQL Server Compact's SqlCeResultSet opened Scrollable
        ''' or Updatable.
        ''' </summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            Return New SqlCeResultSet(ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Parameters.Cmd.Dispose()
        End Sub
    End Class

    ''' <summary>Rows of a query, read forward; datetime columns come back as DateTime.</summary>
    Public Class SqlCeResultSet
        Private ReadOnly rdr As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            rdr = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rdr.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return rdr.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rdr(name)
            End Get
        End Property

        Public Sub Close()
            rdr.Close()
        End Sub
    End Class

    Public Class SqlCeEngine
        Implements IDisposable
        Private ReadOnly strPath As String

        Public Sub New(ByVal connectionString As String)
            strPath = File_Path(connectionString)
        End Sub

        ''' <summary>The file named by "Data Source=" in a SQL Server Compact connection string.</summary>
        Friend Shared Function File_Path(ByVal connectionString As String) As String
            Dim csb As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            ' Only Data Source is used; other keywords such as Password are ignored, while SQL
            ' Server Compact applies them.
            Return CStr(csb("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Public Sub CreateDatabase()
            ' An existing file gives an IOException here, whereas SQL Server Compact throws a
            ' SqlCeException.
            If IO.File.Exists(strPath) Then Throw New IO.IOException("The database file already exists: " & strPath)
            SqliteConnection.CreateFile(strPath)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
