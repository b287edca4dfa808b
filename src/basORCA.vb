Imports Npgsql

Module basORCA

    'ORCA設定(INIの[ORCA])
    Public strORCAIPAddress As String = ""
    ''' <summary>
    ''' These defaults match the ones Get_Sys_ORCA2 uses when a key is missing.
    ''' </summary>
    Public strORCAPort As String = "5432"
    Public strORCADBName As String = "orca"
    Public strORCAUser As String = "orca"
    Public strORCAPassword As String = ""

    'ORCAのDB
    Public cnORCA As NpgsqlConnection
    Public NpgsqlDataRdr As NpgsqlDataReader

    '患者情報(ORCA_Get_PatientData)
    Public strORCAPatientKana As String = ""
    Public strORCAPatientName As String = ""
    Public strORCAPatientBirth As String = ""
    Public strORCAPatientSex As String = ""
    Public strORCAPatientHomeZip As String = ""
    Public strORCAPatientHomeAdd As String = ""
    Public strORCAPatientHomeAdd2 As String = ""

    '患者検索(frmPatientSearchORCA2)の戻し先
    Public objORCAPatientCode As Control
    Public objORCAPatientName As Control
    Public objORCAPatientKana As Control
    Public objORCAPatientSex As Control
    Public objORCAPatientSex2 As Control
    Public objORCAPatientBirthday As Control
    Public objORCAPatientZip As Control
    Public objORCAPatientAddress As Control


    Public Function Get_Sys_ORCA2() As Integer
        ' One StringBuilder is reused, so each read overwrites the last one; values longer than
        ' 256 characters come back cut short.
        Dim strResult As New System.Text.StringBuilder(256)
        Dim strKey As String = Get_IniFileName()
        GetPrivateProfileString("ORCA", "IPAddress", "", strResult, strResult.Capacity, strKey)
        strORCAIPAddress = strResult.ToString
        GetPrivateProfileString("ORCA", "Port", "5432", strResult, strResult.Capacity, strKey)
        strORCAPort = strResult.ToString
        GetPrivateProfileString("ORCA", "DBName", "orca", strResult, strResult.Capacity, strKey)
        strORCADBName = strResult.ToString
        GetPrivateProfileString("ORCA", "User", "orca", strResult, strResult.Capacity, strKey)
        strORCAUser = strResult.ToString
        GetPrivateProfileString("ORCA", "Password", "", strResult, strResult.Capacity, strKey)
        strORCAPassword = strResult.ToString
        Return 0
    End Function

    Public Function Put_Sys_ORCA2() As Integer
        Dim strKey As String = Get_IniFileName()
        WritePrivateProfileString("ORCA", "IPAddress", strORCAIPAddress, strKey)
        WritePrivateProfileString("ORCA", "Port", strORCAPort, strKey)
        WritePrivateProfileString("ORCA", "DBName", strORCADBName, strKey)
        WritePrivateProfileString("ORCA", "User", strORCAUser, strKey)
        WritePrivateProfileString("ORCA", "Password", strORCAPassword, strKey)
        Return 0
    End Function

    Public Function Open_ORCA_DB() As Integer
        Try
            Dim csb As New NpgsqlConnectionStringBuilder()
            csb.Host = strORCAIPAddress
            ' Integer.Parse sits inside the Try, so a non-numeric port is reported the same way as
            ' any connection error.
            csb.Port = Integer.Parse(strORCAPort)
            csb.Database = strORCADBName
            csb.Username = strORCAUser
            csb.Password = strORCAPassword
            cnORCA = New NpgsqlConnection(csb.ConnectionString)
            cnORCA.Open()
            Return 0
        Catch ex As Exception
            ' Resetting cnORCA to Nothing lets Execute_QueryNpgSQL return -1 at once instead of
            ' using a connection that never opened.
            cnORCA = Nothing
            MessageBox.Show("ORCAに接続できません。" & vbCrLf & ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    Public Function Close_ORCA_DB() As Integer
        ' The reader reference is dropped once the connection is closed, so the next
        ' Execute_QueryNpgSQL finds no reader to close.
        If cnORCA IsNot Nothing Then cnORCA.Close()
        cnORCA = Nothing
        NpgsqlDataRdr = Nothing
        Return 0
    End Function

    ''' <summary>Runs strSQL on the open ORCA connection (intMode 1: into NpgsqlDataRdr); objValues bind to @p0, @p1 ...</summary>
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer, ByVal ParamArray objValues() As Object) As Integer
        ' A reader left from the previous query is closed first so the connection is free for the
        ' next command.
        If NpgsqlDataRdr IsNot Nothing Then NpgsqlDataRdr.Close()
        NpgsqlDataRdr = Nothing
        '接続できなかったとき(Open_ORCA_DBが知らせている)
        If cnORCA Is Nothing Then Return -1
        Try
            Dim cmd As New NpgsqlCommand(strSQL, cnORCA)
            ' Parameters are named by position: objValues(0) binds to @p0 and objValues(1) to @p1,
            ' so the SQL must use those names; with no values, no parameters are added.
            For i As Integer = 0 To objValues.Length - 1
                cmd.Parameters.AddWithValue("p" & i, objValues(i))
            Next
            ' Only mode 1 opens a reader and every other value runs without a result, the reverse
            ' of Execute_Query, where only 0 skips the reader.
            If intMode = 1 Then NpgsqlDataRdr = cmd.ExecuteReader() Else cmd.ExecuteNonQuery()
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    '患者番号をORCAの形(数字は5桁の0埋め)にする
    Public Function Create_OrcaKanjyaCode(ByVal strCode As String) As String
        strCode = strCode.Trim
        ' The Like pattern matches any string containing a non-digit, so only all-digit codes are
        ' padded: "12" becomes "00012", "A12" is kept as it is, longer numbers are not cut, and an
        ' empty code becomes "00000".
        If Not strCode Like "*[!0-9]*" Then Return strCode.PadLeft(5, "0"c)
        Return strCode
    End Function

    'yyyymmdd → yyyy/mm/dd
    Public Function Convert_ORCADate(ByVal strDate As String) As String
        strDate = strDate.Trim
        ' Needs at least eight characters after trimming, or Substring throws; anything past the
        ' eighth character is ignored.
        Return strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)
    End Function

    'ORCAの性別(1:男 2:女)
    Public Function Convert_ORCASex(ByVal strSex As String) As String
        ' Any value other than "1" or "2" gives an empty string.
        Return If(strSex = "1", "男", If(strSex = "2", "女", ""))
    End Function

    ''' <summary>Reads the patient strPtnum into strORCAPatient*. 0 when found, else -1.</summary>
    Public Function ORCA_Get_PatientData(ByVal strPtnum As String) As Integer
        Dim intRet As Integer = -1
        ' The patient number is bound as @p0, not joined into the SQL; a nonzero result has
        ' already been reported by Execute_QueryNpgSQL, or by Open_ORCA_DB when there is no
        ' connection.
        If Execute_QueryNpgSQL("SELECT i.* FROM tbl_ptinf i INNER JOIN tbl_ptnum n ON i.ptid = n.ptid WHERE n.ptnum = @p0", 1, strPtnum) <> 0 Then Return -1
        ' Only the first matching row is used.
        If NpgsqlDataRdr.Read() Then
            strORCAPatientKana = NpgsqlDataRdr("kananame").ToString.Trim
            strORCAPatientName = NpgsqlDataRdr("name").ToString.Trim
            ' Stored as yyyy/mm/dd so that the caller's CDate can parse it.
            strORCAPatientBirth = Convert_ORCADate(NpgsqlDataRdr("birthday").ToString)
            strORCAPatientSex = Convert_ORCASex(NpgsqlDataRdr("sex").ToString)
            strORCAPatientHomeZip = NpgsqlDataRdr("home_post").ToString.Trim
            strORCAPatientHomeAdd = NpgsqlDataRdr("home_adrs").ToString.Trim
            strORCAPatientHomeAdd2 = NpgsqlDataRdr("home_banti").ToString.Trim
            intRet = 0
        Else
            MessageBox.Show("該当する患者がいません。", "患者検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Closing here keeps the shared NpgsqlDataRdr from staying open into the next query.
        NpgsqlDataRdr.Close()
        Return intRet
    End Function

End Module
