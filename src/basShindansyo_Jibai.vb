' Holds the state the rest of the program shares: the current patient, the kind of document,
' doctor names, and settings. Get_Sys reads the settings from an ini file next to the executable,
' and Put_Sys writes them back. Get_Sys also sets intDBType, which Get_Doctor uses to choose
' between a SQL Server connection and a SQL Server Compact one, so Get_Sys has to run before
' Get_Doctor. Get_Doctor fills strDoctorName with each doctor name found in the 診断書データ table.
Option Strict Off
Option Explicit On

Module basShindansyo_Jibai

    '患者キー保存用
	Public strNowKanjyaCode As String = ""
	'患者IDキー
	Public strNowpatientCode As String = ""
	'患者カナ
	Public strNowpatientKana As String = ""
	'患者名
	Public strNowPatientName As String = ""
	'患者生年月日
	Public strNowpatientBirthDay As String = ""
	
	''' <summary>
	''' Loaded from the SaveForder key by Get_Sys and saved again by Put_Sys, as is strPrinterName.
	''' </summary>
	Public strSaveForderName As String
	Public strPrinterName As String
	Public strPDFFileName As String = ""
	
	'医師名配列
	Public strDoctorName(20) As String
	
	Public objNowByomei As System.Windows.Forms.TextBox
	
	'診断書種類
	'A=医師の診断書A
	'B=医師の診断書B
	'C=情報提供書
	Public strNowSansyoWord As String
	Public strNowSansyoWord2 As String
	Public intNowSansyoNumber As Integer
	Public objNowSansyo As System.Windows.Forms.TextBox
	
	Public strSearchSQL As String = ""
	
	''' <summary>
	''' These three come from the UserName, UserAddress and UserTel keys of the Option section.
	''' </summary>
	Public strUserName As String
	Public strUserAdd As String
	Public strUserTel As String
    '医師の数
	Public intDoctorCount As Integer


    ''' <summary>
    ''' Returns how many names were read, which is also the highest filled index. If an exception
    ''' occurs, it shows the message and returns the count reached so far.
    ''' </summary>
    Public Function Get_Doctor() As Integer
        Dim SQLstr As String
        Dim intRtn As Integer
        Dim intCnt As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try

            '配列初期化
            For intCnt = 0 To 20
                strDoctorName(intCnt) = ""
            Next intCnt

            '医師数初期化
            intDoctorCount = 0

            ' GROUP BY returns each doctor name once, and the query sets no order.
            SQLstr = "SELECT 医師名 FROM 診断書データ GROUP By 医師名"

            intCnt = 0

            ' A value of 1 uses the SQL Server data reader, and any other value uses the Compact
            ' result set.
            If intDBType = 1 Then
                'DBオープン
                intRtn = DB_Open_SQL()
                intRtn = Execute_Query(SQLstr, 1)

                If basADOdotNet.sqlDataRdr IsNot Nothing AndAlso basADOdotNet.sqlDataRdr.HasRows Then
                    While basADOdotNet.sqlDataRdr.Read()
                        ' Names fill slots from 1 on and slot 0 stays empty; the array grows past slot 20.
                        intCnt = intCnt + 1
                        ' For example, the 21st row makes intCnt 21, which is above UBound 20, so
                        ' the array is resized to 0..21 and keeps the earlier names.
                        If intCnt > UBound(strDoctorName) Then ReDim Preserve strDoctorName(intCnt)
                        strDoctorName(intCnt) = basADOdotNet.sqlDataRdr.Item("医師名").ToString.Trim
                        ' Lets the window keep handling messages while a long list is read.
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    basADOdotNet.sqlDataRdr.Close()
                End If

                intRtn = DB_Close_SQL()

            Else
                'DBオープン
                intRtn = DB_Open_Compact()
                intRtn = Execute_Query_Compact(SQLstr, 2)

                If basADOdotNet.SqlCeResultSet IsNot Nothing AndAlso basADOdotNet.SqlCeResultSet.HasRows Then
                    While basADOdotNet.SqlCeResultSet.Read()

                        intCnt = intCnt + 1
                        If intCnt > UBound(strDoctorName) Then ReDim Preserve strDoctorName(intCnt)

                        strDoctorName(intCnt) = basADOdotNet.SqlCeResultSet.Item("医師名").ToString.Trim
                        System.Windows.Forms.Application.DoEvents()

                    End While

                    basADOdotNet.SqlCeResultSet.Close()
                End If

                intRtn = DB_Close_Compact()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Closes the reader and the connection that a read failing partway left open.
            If intDBType = 1 Then DB_Close_SQL() Else DB_Close_Compact()
        End Try

        ' Reached after a successful read and after a caught error alike.
        Cursor.Current = Cursors.Default

        Return intCnt
 
    End Function

	
	''' <summary>
	''' Each key is read from the Option section. A missing key gives an empty string, except
	''' DBType, which defaults to "1". Values are limited to the 256-character buffer. A DBType that
	''' is not a number makes Integer.Parse throw, and this method does not catch it. The method
	''' always returns 0.
	''' </summary>
	Public Function Get_Sys() As Integer
        Dim strResult As System.Text.StringBuilder
        strResult = New System.Text.StringBuilder
        strResult.Capacity = 256
        Dim lngResult As Integer
        Dim strKey As String
        'iniファイルで使用する
        strKey = System.Windows.Forms.Application.StartupPath
        ' Makes the folder end with a backslash so the file name joins onto it, giving the folder,
        ' then the executable name, then ".ini".
        If strKey.EndsWith("\") = False Then strKey = strKey & "\"
        strKey = strKey & Get_AppExeName2() & ".ini"
        lngResult = GetPrivateProfileString("Option", "SaveForder", "", strResult, strResult.Capacity, strKey)
		' The same StringBuilder is used for every key, and each call replaces its contents.
		strSaveForderName = strResult.ToString
        lngResult = GetPrivateProfileString("Option", "UserName", "", strResult, strResult.Capacity, strKey)
        strUserName = strResult.ToString
        lngResult = GetPrivateProfileString("Option", "UserAddress", "", strResult, strResult.Capacity, strKey)
        strUserAdd = strResult.ToString
        lngResult = GetPrivateProfileString("Option", "UserTel", "", strResult, strResult.Capacity, strKey)
        strUserTel = strResult.ToString
		'DBのタイプ取得追加
		lngResult = GetPrivateProfileString("Option", "DBType", "1", strResult, strResult.Capacity, strKey)
		intDBType = Integer.Parse(strResult.ToString)
        'プリンター名取得
        lngResult = GetPrivateProfileString("Option", "PrinterName", "", strResult, strResult.Capacity, strKey)
        strPrinterName = strResult.ToString

        Return 0

	End Function
	
	''' <summary>
	''' Writes to the same ini path that Get_Sys reads. DBType is not written, so it keeps whatever
	''' value the file already holds. The write results are ignored and the method always returns 0.
	''' </summary>
	Public Function Put_Sys() As Integer
		Dim lngResult As Integer
		Dim strKey As String
		strKey = System.Windows.Forms.Application.StartupPath
		If Not strKey.EndsWith("\") Then strKey = strKey & "\"
		strKey = strKey & Get_AppExeName2() & ".ini"
		lngResult = WritePrivateProfileString("Option", "SaveForder", strSaveForderName, strKey)
		lngResult = WritePrivateProfileString("Option", "UserName", strUserName, strKey)
		lngResult = WritePrivateProfileString("Option", "UserAddress", strUserAdd, strKey)
		lngResult = WritePrivateProfileString("Option", "UserTel", strUserTel, strKey)
		lngResult = WritePrivateProfileString("Option", "PrinterName", strPrinterName, strKey)
		
		Put_Sys = 0
		
	End Function
	
End Module
