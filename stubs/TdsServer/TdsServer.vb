' Stands in for Microsoft SQL Server: the TDS 7.4 that System.Data.SqlClient speaks, on 127.0.0.1, over one SQLite file per database.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Mono.Data.Sqlite

Module TdsServer

    Friend strFolder As String
    ' SQL_Latin1_General_CP1_CI_AS
    Friend ReadOnly bytCollation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    ''' <summary>Usage: TdsServer.exe port folder (each database is folder/name.db).</summary>
    Sub Main(ByVal args As String())
        strFolder = Path.GetFullPath(args(1))
        ' Date literals in the statements are read as the program writes them (ja-JP).
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("ja-JP")
        Directory.CreateDirectory(strFolder)
        Dim objListener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        objListener.Start()
        Console.WriteLine("TdsServer listening on 127.0.0.1:" & args(0) & ", databases in " & strFolder)
        Do
            Dim objSession As New Session(objListener.AcceptTcpClient())
            Call New Thread(AddressOf objSession.Run) With {.IsBackground = True}.Start()
        Loop
    End Sub

    Friend Function Db_Path(ByVal strName As String) As String
        Return Path.Combine(strFolder, strName & ".db")
    End Function

End Module

''' <summary>One client connection: PRELOGIN, LOGIN7, then SQL batches and sp_executesql RPCs.</summary>
Friend Class Session
    Private ReadOnly objClient As TcpClient
    Private ReadOnly objStream As NetworkStream
    Private cn As SqliteConnection
    Private strDatabase As String = "master"
    Private bytType As Byte
    Private w As BinaryWriter

    Public Sub New(ByVal client As TcpClient)
        objClient = client
        objStream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Read_Message()
            ' PRELOGIN answer: VERSION 15.0.2000, ENCRYPTION not supported, INSTOPT, THREADID, MARS off.
            Send(New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
                             15, 0, 7, &HD0, 0, 0, 2, 0, 0, 0, 0, 0, 0})
            Do
                Dim bytMsg As Byte() = Read_Message()
                If bytMsg Is Nothing Then Exit Do
                w = New BinaryWriter(New MemoryStream())
                If bytType = &H10 Then Login(bytMsg) Else Answer(bytMsg)
                Send(CType(w.BaseStream, MemoryStream).ToArray())
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        Finally
            If cn IsNot Nothing Then cn.Dispose()
            objClient.Close()
        End Try
    End Sub

    '--- packets: type, status (1 = last), length (big-endian, with the 8-byte header), spid, packet id, window
    Private Function Read_Message() As Byte()
        Dim ms As New MemoryStream()
        Do
            Dim bytHead As Byte() = Read_Bytes(8)
            If bytHead Is Nothing Then Return Nothing
            bytType = bytHead(0)
            ms.Write(Read_Bytes(bytHead(2) * 256 + bytHead(3) - 8), 0, bytHead(2) * 256 + bytHead(3) - 8)
            If (bytHead(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function

    Private Function Read_Bytes(ByVal intCount As Integer) As Byte()
        Dim bytData(intCount - 1) As Byte
        Dim intPos As Integer = 0
        While intPos < intCount
            Dim n As Integer = objStream.Read(bytData, intPos, intCount - intPos)
            If n = 0 Then Return Nothing
            intPos += n
        End While
        Return bytData
    End Function

    Private Sub Send(ByVal bytData As Byte())
        Dim intPos As Integer = 0
        Dim intId As Integer = 1
        Do
            Dim n As Integer = Math.Min(4096 - 8, bytData.Length - intPos)
            Dim intLast As Integer = If(intPos + n = bytData.Length, 1, 0)
            objStream.Write(New Byte() {4, CByte(intLast), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(intId And 255), 0}, 0, 8)
            objStream.Write(bytData, intPos, n)
            intPos += n
            intId += 1
        Loop Until intPos = bytData.Length
    End Sub

    ''' <summary>LOGIN7: its database (ibDatabase/cchDatabase at 68/70) becomes the current one.</summary>
    Private Sub Login(ByVal b As Byte())
        ' Nothing but the database name is read from LOGIN7, so any user name and password are
        ' accepted as long as the database file exists, whereas SQL Server authenticates the login
        ' and refuses a bad one with error 18456.
        Dim strDb As String = Encoding.Unicode.GetString(b, BitConverter.ToUInt16(b, 68), BitConverter.ToUInt16(b, 70) * 2)
        If Not Use(If(strDb = "", "master", strDb)) Then Done(&HFD, 2, 0, 0) : Exit Sub
        Env_Change(7, New Byte() {5}.Concat(bytCollation).ToArray(), New Byte() {0})
        ' LOGINACK: SQL_TSQL, TDS 7.4, program name and version.
        Dim bytName As Byte() = B_VarChar("TdsServer")
        w.Write(CByte(&HAD)) : w.Write(CUShort(9 + bytName.Length)) : w.Write(New Byte() {1, &H74, 0, 0, 4})
        w.Write(bytName) : w.Write(New Byte() {15, 0, 7, &HD0})
        Env_Change(4, B_VarChar("4096"), B_VarChar("4096"))
        Done(&HFD, 0, 0, 0)
    End Sub

    '--- requests
    Private Sub Answer(ByVal bytMsg As Byte())
        If bytType = 6 Then Done(&HFD, &H20, 0, 0) : Exit Sub ' attention
        Dim p As Integer = BitConverter.ToInt32(bytMsg, 0) ' past ALL_HEADERS
        If bytType = 1 Then Execute(Encoding.Unicode.GetString(bytMsg, p, bytMsg.Length - p), New List(Of String), New List(Of Object), &HFD) : Exit Sub
        ' RPC: ProcID 10 (sp_executesql) or its name, option flags, then @stmt, @params and the values.
        Dim lstNames As New List(Of String)
        Dim lstValues As New List(Of Object)
        Dim strError As String = Nothing
        Try
            Dim n As Integer = BitConverter.ToUInt16(bytMsg, p)
            p += If(n = &HFFFF, 4, 2 + n * 2) + 2
            While p < bytMsg.Length
                lstNames.Add(Encoding.Unicode.GetString(bytMsg, p + 1, bytMsg(p) * 2))
                p += 2 + bytMsg(p) * 2
                lstValues.Add(Read_Value(bytMsg, p))
            End While
        Catch ex As Exception
            strError = ex.Message
        End Try
        If strError Is Nothing Then
            Execute(CStr(lstValues(0)), lstNames.Skip(2).ToList(), lstValues.Skip(2).ToList(), &HFF)
        Else
            Error_Token(strError) : Done(&HFF, 2, 0, 0)
        End If
        w.Write(CByte(&H79)) : w.Write(0) ' RETURNSTATUS
        Done(&HFE, 0, 0, 0)
    End Sub

    ''' <summary>A parameter value: NVARCHAR (0xE7, also as MAX), INTN (0x26) or DATETIMN (0x6F); a NULL length gives DBNull.</summary>
    Private Function Read_Value(ByVal b As Byte(), ByRef p As Integer) As Object
        Dim bytKind As Byte = b(p)
        If bytKind = &HE7 Then
            Dim intMax As Integer = BitConverter.ToUInt16(b, p + 1)
            p += 8
            If intMax = &HFFFF Then
                If BitConverter.ToInt64(b, p) = -1 Then p += 8 : Return DBNull.Value
                p += 8
                Dim ms As New MemoryStream()
                Do
                    Dim n As Integer = BitConverter.ToInt32(b, p)
                    ms.Write(b, p + 4, n)
                    p += 4 + n
                    If n = 0 Then Return Encoding.Unicode.GetString(ms.ToArray())
                Loop
            End If
            Dim intLen As Integer = BitConverter.ToUInt16(b, p)
            If intLen = &HFFFF Then p += 2 : Return DBNull.Value
            p += 2 + intLen
            Return Encoding.Unicode.GetString(b, p - intLen, intLen)
        ElseIf bytKind = &H26 OrElse bytKind = &H6F Then
            Dim intLen As Integer = b(p + 2)
            p += 3 + intLen
            Dim q As Integer = p - intLen
            If intLen = 0 Then Return DBNull.Value
            If bytKind = &H6F Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, q)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, q + 4) / 0.3))
            Return If(intLen = 8, BitConverter.ToInt64(b, q), If(intLen = 4, BitConverter.ToInt32(b, q), If(intLen = 2, BitConverter.ToInt16(b, q), CInt(b(q)))))
        End If
        ' Any other parameter type, such as bit, float, decimal or uniqueidentifier, ends here;
        ' Answer turns the exception into an error token, so the call fails where SQL Server would
        ' accept the value.
        Throw New NotSupportedException("TdsServer: parameter type 0x" & Hex(bytKind) & " is not supported")
    End Function

    ''' <summary>Runs one statement and writes its tokens, ending with a DONE (bytDone 0xFD) or DONEINPROC (0xFF).</summary>
    Private Sub Execute(ByVal strSQL As String, ByVal lstNames As List(Of String), ByVal lstValues As List(Of Object), ByVal bytDone As Byte)
        Dim lngStart As Long = w.BaseStream.Position
        Try
            Dim m As Match = Regex.Match(strSQL, "^\s*(CREATE\s+DATABASE|USE)\s+(\[(?:[^\]]|\]\])+\]|\S+?)\s*;?\s*$", RegexOptions.IgnoreCase)
            Dim strName As String = If(m.Success, m.Groups(2).Value.Trim("["c, "]"c).Replace("]]", "]"), "")
            If m.Success AndAlso m.Groups(1).Value.ToUpper().StartsWith("USE") Then
                Done(bytDone, If(Use(strName), 0, 2), 0, 0)
            ElseIf m.Success Then
                If File.Exists(Db_Path(strName)) Then Throw New Exception("Database '" & strName & "' already exists. Choose a different database name.")
                SqliteConnection.CreateFile(Db_Path(strName))
                Done(bytDone, 0, 0, 0)
            Else
                Query(strSQL, lstNames, lstValues, bytDone)
            End If
        Catch ex As Exception
            w.BaseStream.SetLength(lngStart)
            ' Failures from SQLite, and a CREATE DATABASE on an existing name, go out with number
            ' 50000 and class 16, so SqlException.Number never carries SQL Server's own codes such
            ' as 208 or 1801.
            Error_Token(ex.Message)
            Done(bytDone, 2, 0, 0)
        End Try
    End Sub

    Private Sub Query(ByVal strSQL As String, ByVal lstNames As List(Of String), ByVal lstValues As List(Of Object), ByVal bytDone As Byte)
        ' sys.databases (asked on master) is the list of files in the folder.
        Dim strDatabases As String = "(SELECT 'master' AS name" & String.Concat(Directory.GetFiles(strFolder, "*.db").Select(
            Function(f) " UNION ALL SELECT '" & Path.GetFileNameWithoutExtension(f).Replace("'", "''") & "'")) & ")"
        ' The derived table holds only a name column, so asking sys.databases for any other
        ' column, such as database_id, fails here, unlike SQL Server.
        strSQL = Regex.Replace(strSQL, "\bsys\.databases\b", strDatabases, RegexOptions.IgnoreCase)
        Using cmd As New SqliteCommand(New SqlCeSqlTranslator(cn).Translate(strSQL), cn)
            For i As Integer = 0 To lstNames.Count - 1
                cmd.Parameters.AddWithValue(lstNames(i), SqlCeSqlTranslator.To_Sqlite_Value(lstValues(i)))
            Next
            Using r As SqliteDataReader = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    Done(bytDone, If(r.RecordsAffected >= 0, &H10, 0), &HC5, Math.Max(r.RecordsAffected, 0))
                    Exit Sub
                End If
                ' COLMETADATA by declared type: datetime as DATETIMN, integer as INTN, the rest NVARCHAR(4000).
                Dim strKinds(r.FieldCount - 1) As String
                w.Write(CByte(&H81)) : w.Write(CUShort(r.FieldCount))
                For i As Integer = 0 To r.FieldCount - 1
                    Dim strDecl As String = r.GetDataTypeName(i).ToUpper()
                    If strDecl = "" Then strDecl = r.GetFieldType(i).Name.ToUpper() ' an expression such as COUNT(*): its value's type
                    strKinds(i) = If(strDecl.Contains("DATE"), "D", If(strDecl.Contains("INT") AndAlso Not strDecl.Contains("POINT"), "I", "T"))
                    w.Write(0) : w.Write(CUShort(1))
                    If strKinds(i) = "D" Then w.Write(New Byte() {&H6F, 8})
                    ' Integer columns of every width are sent as 4-byte INTN through
                    ' Convert.ToInt32, so a BIGINT column reads as Int32 in the client, where SQL
                    ' Server sends 8 bytes.
                    If strKinds(i) = "I" Then w.Write(New Byte() {&H26, 4})
                    ' REAL, FLOAT, DECIMAL and BIT columns also fall here, so the client gets
                    ' their values as invariant-culture strings rather than the typed numbers SQL
                    ' Server sends.
                    If strKinds(i) = "T" Then w.Write(CByte(&HE7)) : w.Write(CUShort(8000)) : w.Write(bytCollation)
                    w.Write(B_VarChar(r.GetName(i)))
                Next
                Dim lngRows As Long = 0
                While r.Read()
                    w.Write(CByte(&HD1))
                    For i As Integer = 0 To r.FieldCount - 1
                        Dim v As Object = r.GetValue(i)
                        If strKinds(i) = "D" Then
                            If IsDBNull(v) Then w.Write(CByte(0)) : Continue For
                            Dim d As DateTime = If(TypeOf v Is DateTime, CDate(v), DateTime.Parse(CStr(v), CultureInfo.InvariantCulture))
                            w.Write(CByte(8)) : w.Write((d.Date - New DateTime(1900, 1, 1)).Days) : w.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                        ElseIf strKinds(i) = "I" Then
                            If IsDBNull(v) Then w.Write(CByte(0)) Else w.Write(CByte(4)) : w.Write(Convert.ToInt32(v))
                        ElseIf IsDBNull(v) Then
                            w.Write(CUShort(&HFFFF))
                        Else
                            Dim bytText As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                            w.Write(CUShort(bytText.Length)) : w.Write(bytText)
                        End If
                    Next
                    lngRows += 1
                End While
                Done(bytDone, &H10, &HC1, lngRows)
            End Using
        End Using
    End Sub

    ''' <summary>Makes strName the current database (master is an empty one in memory); writes the ENVCHANGE, or the error.</summary>
    Private Function Use(ByVal strName As String) As Boolean
        Dim bln As Boolean = strName.Equals("master", StringComparison.OrdinalIgnoreCase)
        If Not bln AndAlso Not File.Exists(Db_Path(strName)) Then
            ' A USE batch naming a missing file gets this same number and login text, whereas SQL
            ' Server answers such a USE with error 911.
            Error_Token("Cannot open database """ & strName & """ requested by the login. The login failed.", 4060)
            Return False
        End If
        If cn IsNot Nothing Then cn.Dispose()
        ' master is a fresh in-memory SQLite database on each switch, so tables made there vanish
        ' on the next USE or disconnect, unlike SQL Server's master.
        cn = New SqliteConnection("Data Source=" & If(bln, ":memory:", Db_Path(strName)))
        cn.Open()
        Env_Change(1, B_VarChar(strName), B_VarChar(strDatabase))
        strDatabase = strName
        Return True
    End Function

    '--- tokens
    Private Shared Function B_VarChar(ByVal s As String) As Byte()
        Return New Byte() {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function

    Private Sub Env_Change(ByVal bytKind As Byte, ByVal bytNew As Byte(), ByVal bytOld As Byte())
        w.Write(CByte(&HE3)) : w.Write(CUShort(1 + bytNew.Length + bytOld.Length)) : w.Write(bytKind) : w.Write(bytNew) : w.Write(bytOld)
    End Sub

    Private Sub Done(ByVal bytToken As Byte, ByVal intStatus As Integer, ByVal intCmd As Integer, ByVal lngCount As Long)
        w.Write(bytToken) : w.Write(CUShort(intStatus)) : w.Write(CUShort(intCmd)) : w.Write(lngCount)
    End Sub

    ''' <summary>ERROR token, class 16, so that the client throws SqlException with the message.</summary>
    Private Sub Error_Token(ByVal strMessage As String, Optional ByVal intNumber As Integer = 50000)
        Dim bytMsg As Byte() = Encoding.Unicode.GetBytes(strMessage)
        Dim bytServer As Byte() = B_VarChar("TdsServer")
        w.Write(CByte(&HAA)) : w.Write(CUShort(4 + 1 + 1 + 2 + bytMsg.Length + bytServer.Length + 1 + 4))
        w.Write(intNumber) : w.Write(CByte(1)) : w.Write(CByte(16)) : w.Write(CUShort(strMessage.Length)) : w.Write(bytMsg)
        w.Write(bytServer) : w.Write(CByte(0)) : w.Write(1)
    End Sub

End Class
