Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text.RegularExpressions

Module basADOdotNet

    'DBの種類(1=SQLサーバー、それ以外=SQLサーバーCompact)
    Public intDBType As Integer = 1

    'SQLサーバー用(サーバー名、データベース名、ユーザーID、パスワード)
    Public strDBServer As String = ""
    ''' <summary>
    ''' This holds the SQL Server database (catalog) name, not a file: Create_Connection uses it as
    ''' InitialCatalog and Create_Database_SQL creates a database under it.
    ''' </summary>
    Public strDBFilename As String = ""
    Public strDBUser As String = ""
    Public strDBPassword As String = ""
    ''' <summary>
    ''' Built once by frmMain_Load through Create_Connection; DB_Open_SQL reads only this string, so
    ''' changed server settings take effect only when it is rebuilt.
    ''' </summary>
    Public strConnectionString As String = ""
    ''' <summary>
    ''' sqlCn and sqlDataRdr are shared by every caller; Execute_Query and DB_Close_SQL close the
    ''' reader before the next command or before the connection.
    ''' </summary>
    Public sqlCn As SqlConnection
    Public sqlDataRdr As SqlDataReader

    'SQLサーバーCompact用(データベースファイル)
    Public strDBFileNameCE As String = ""
    Public strDefaultFileName As String = "shindansyo_jibai.sdf"
    ''' <summary>
    ''' Set by frmMain_Load from Create_Connection_Compact and read by DB_Open_Compact.
    ''' </summary>
    Public strConnectionStringCE As String = ""
    Public sqlCeCn As SqlCeConnection
    ''' <summary>
    ''' The type is written out in full because this field carries the same name as the
    ''' SqlCeResultSet class.
    ''' </summary>
    Public SqlCeResultSet As Global.System.Data.SqlServerCe.SqlCeResultSet

    '------------------------------------------------------------------------------------------------------------------
    ' 設定(iniファイルの Option セクション)

    Private Function Get_Ini(ByVal strName As String, ByVal strDefault As String) As String
        ' Reads one key from the [Option] section of the ini file beside the program; a missing
        ' key yields strDefault, and values longer than the 256-character buffer come back cut
        ' short.
        Dim strResult As New System.Text.StringBuilder(256)
        GetPrivateProfileString("Option", strName, strDefault, strResult, strResult.Capacity, Get_IniFileName())
        Return strResult.ToString
    End Function

    Public Function Get_Sys_DBType() As Integer
        ' A missing key gives "1" (SQL Server); a non-numeric value makes Integer.Parse throw, and
        ' nothing here catches it, so the caller's handler sees it.
        intDBType = Integer.Parse(Get_Ini("DBType", "1"))
        Return 0
    End Function

    Public Function Get_SysADO() As Integer
        ' Only the SQL Server keys are loaded here; frmMain_Load calls this or Get_Sys_Compact,
        ' not both, so the other type's field keeps its empty initial value.
        strDBServer = Get_Ini("DBServer", "")
        strDBFilename = Get_Ini("DBName", "")
        strDBUser = Get_Ini("DBUser", "")
        strDBPassword = Get_Ini("DBPassword", "")
        Return 0
    End Function

    Public Function Get_Sys_Compact() As Integer
        strDBFileNameCE = Get_Ini("DBFileCE", "")
        Return 0
    End Function

    ''' <summary>データベース設定の保存(DBType を含む)</summary>
    Public Function Put_Sys_DB() As Integer
        ' All six keys are written whatever intDBType is, so switching type keeps the other type's
        ' settings in the file.
        Dim strFile As String = Get_IniFileName()
        WritePrivateProfileString("Option", "DBType", intDBType.ToString, strFile)
        WritePrivateProfileString("Option", "DBServer", strDBServer, strFile)
        WritePrivateProfileString("Option", "DBName", strDBFilename, strFile)
        WritePrivateProfileString("Option", "DBUser", strDBUser, strFile)
        WritePrivateProfileString("Option", "DBPassword", strDBPassword, strFile)
        WritePrivateProfileString("Option", "DBFileCE", strDBFileNameCE, strFile)
        Return 0
    End Function

    '------------------------------------------------------------------------------------------------------------------
    ' 接続文字列
    Public Function Create_Connection(Optional ByVal strDatabase As String = Nothing) As String
        Dim csb As New SqlConnectionStringBuilder
        csb.DataSource = strDBServer
        ' If() falls back to strDBFilename only when strDatabase is Nothing; Create_Database_SQL
        ' passes "master" to reach the server before the target database exists.
        csb.InitialCatalog = If(strDatabase, strDBFilename)
        csb.UserID = strDBUser
        csb.Password = strDBPassword
        ' The builder quotes any value that needs it, for example a password containing a
        ' semicolon, and logs in with strDBUser and strDBPassword.
        Return csb.ConnectionString
    End Function

    Public Function Create_Connection_Compact() As String
        ' Unlike Create_Connection this is plain concatenation of the file path loaded by
        ' Get_Sys_Compact.
        Return "Data Source=" & strDBFileNameCE
    End Function

    '------------------------------------------------------------------------------------------------------------------
    ' SQLサーバー
    Public Function DB_Open_SQL() As Integer
        Try
            ' A new connection object replaces sqlCn on every open; on failure the message is
            ' shown here and -1 is returned for the caller to test.
            sqlCn = New SqlConnection(strConnectionString)
            sqlCn.Open()
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    Public Function DB_Close_SQL() As Integer
        ' Closes the reader, then the connection; sqlCn keeps its object, and the next DB_Open_SQL
        ' replaces it.
        If sqlDataRdr IsNot Nothing Then sqlDataRdr.Close()
        sqlDataRdr = Nothing
        If sqlCn IsNot Nothing Then sqlCn.Close()
        Return 0
    End Function

    ''' <summary>intMode 0: 更新系SQLの実行、1: sqlDataRdr に読み込む</summary>
    Public Function Execute_Query(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        Try
            '前回のリーダーが開いたままだと次のSQLが実行できない
            If sqlDataRdr IsNot Nothing Then sqlDataRdr.Close()
            sqlDataRdr = Nothing
            Dim cmd As New SqlCommand(strSQL, sqlCn)
            ' Mode 0 runs the statement with no result; any other value, not just 1, opens
            ' sqlDataRdr, which stays open for the caller to read until the next Execute_Query or
            ' DB_Close_SQL.
            If intMode = 0 Then
                cmd.ExecuteNonQuery()
            Else
                sqlDataRdr = cmd.ExecuteReader()
            End If
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------
    ' SQLサーバーCompact
    Public Function DB_Open_Compact() As Integer
        Try
            sqlCeCn = New SqlCeConnection(strConnectionStringCE)
            sqlCeCn.Open()
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    Public Function DB_Close_Compact() As Integer
        If SqlCeResultSet IsNot Nothing Then SqlCeResultSet.Close()
        SqlCeResultSet = Nothing
        If sqlCeCn IsNot Nothing Then sqlCeCn.Close()
        Return 0
    End Function

    ''' <summary>intMode 0: 更新系SQLの実行、1・2: SqlCeResultSet に読み込む</summary>
    Public Function Execute_Query_Compact(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        Try
            ' Same pattern as Execute_Query: the previous result set is closed first, and any mode
            ' other than 0 opens a scrollable SqlCeResultSet, so the caller can move back and
            ' forth through its rows.
            If SqlCeResultSet IsNot Nothing Then SqlCeResultSet.Close()
            SqlCeResultSet = Nothing
            Dim cmd As New SqlCeCommand(strSQL, sqlCeCn)
            If intMode = 0 Then
                cmd.ExecuteNonQuery()
            Else
                SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            End If
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------
    ' データベースとテーブルの作成(無いものだけ)。テーブルはプログラムと同じフォルダの schema.sql から。
    Private Function Get_Schema() As String()
        ' Each ';' in schema.sql ends a statement, so no statement may contain one anywhere else;
        ' blank pieces, such as the one after the last ';', are dropped. A missing file throws out
        ' of both Create_Database functions.
        Return File.ReadAllText(Get_AppPath() & "\schema.sql").Split(";"c).Where(Function(s) s.Trim.Length > 0).ToArray()
    End Function

    Private Function Get_TableName(ByVal strCreate As String) As String
        ' Takes the first name after CREATE TABLE, stopping at whitespace, '(' or ']': "CREATE
        ' TABLE [Kanja] (id int)" gives Kanja. A piece with no CREATE TABLE gives an empty name
        ' that matches no table, so such a statement runs on every call.
        Return Regex.Match(strCreate, "CREATE\s+TABLE\s+\[?([^\s(\]]+)", RegexOptions.IgnoreCase).Groups(1).Value
    End Function

    ''' <summary>
    ''' Nothing here catches exceptions, so a failed connection or statement reaches the caller;
    ''' when it does return, the result is 0.
    ''' </summary>
    Public Function Create_Database_SQL() As Integer
        ' Connects to master first because the target database may not exist yet; the new name is
        ' bracket-quoted with any ']' doubled so it stays one identifier.
        Using cn As New SqlConnection(Create_Connection("master"))
            cn.Open()
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM sys.databases WHERE name=@name", cn)
            cmd.Parameters.AddWithValue("@name", strDBFilename)
            If CInt(cmd.ExecuteScalar()) = 0 Then
                Call New SqlCommand("CREATE DATABASE [" & strDBFilename.Replace("]", "]]") & "]", cn).ExecuteNonQuery()
            End If
        End Using
        ' A second connection, now to the target catalog, creates only the tables
        ' INFORMATION_SCHEMA does not list, so running this again leaves existing tables and their
        ' rows in place.
        Using cn As New SqlConnection(Create_Connection())
            cn.Open()
            For Each strCreate As String In Get_Schema()
                Dim cmd As New SqlCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME=@name", cn)
                cmd.Parameters.AddWithValue("@name", Get_TableName(strCreate))
                If CInt(cmd.ExecuteScalar()) = 0 Then Call New SqlCommand(strCreate, cn).ExecuteNonQuery()
            Next
        End Using
        Return 0
    End Function

    Public Function Create_Database_Compact() As Integer
        ' SqlCeEngine creates the .sdf file only when it is missing; the table step below then
        ' runs either way.
        If Not File.Exists(strDBFileNameCE) Then
            Using engine As New SqlCeEngine(Create_Connection_Compact())
                engine.CreateDatabase()
            End Using
        End If
        ' Table creation follows the same check-then-create loop as Create_Database_SQL.
        Using cn As New SqlCeConnection(Create_Connection_Compact())
            cn.Open()
            For Each strCreate As String In Get_Schema()
                Dim cmd As New SqlCeCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME=@name", cn)
                cmd.Parameters.AddWithValue("@name", Get_TableName(strCreate))
                If CInt(cmd.ExecuteScalar()) = 0 Then Call New SqlCeCommand(strCreate, cn).ExecuteNonQuery()
            Next
        End Using
        Return 0
    End Function

End Module
