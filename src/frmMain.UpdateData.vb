' Gathers the form's input controls into SQL values and writes them as one UPDATE to the 診断書データ
' row that matches the patient code and creation date. It also handles double-clicks on several
' text boxes by opening a reference lookup. Update_Data turns each field into either the bare
' keyword NULL or a single-quoted literal with its quotes doubled, joins them into one statement,
' and runs it through either the SQL Server helpers or the Compact helpers, chosen by intDBType.
' The double-click handlers set three form-level values, strNowSansyoWord, intNowSansyoNumber and
' objNowSansyo, before calling Show_InputData, so that call sees the box that was just
' double-clicked.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whatever Execute_Query or Execute_Query_Compact returned, or -1 if any step inside
    ''' the Try throws. The result of the open call is overwritten, so the caller sees only the
    ''' result of the execute call.
    ''' </summary>
    Private Function Update_Data() As Integer

        Dim flgSQLopen As Integer
        Dim flgSQLclose As Integer

        Dim strDrName As String

        Dim strName As String
        Dim strKanaName As String
        Dim strSex As String
        Dim strBirthDay As String
        Dim strZip As String
        Dim strAddress As String
        Dim strSyoken As String

        Dim strSyobyoName As String
        Dim strKaisiDay As String
        Dim strKanryoDay As String
        Dim strKanryoDay4 As String
        Dim strJyusyoDay As String
        Dim strKeikaNaiyou As String
        Dim strIshiki As String
        Dim strKiouUmu As String
        Dim strMikomi As String
        Dim strKoisyoUmu As String
        Dim strShindanDay As String

        Dim strNEnd As String
        Dim strGEnd As String

        Dim strNNisu As String
        Dim strGNisu As String
        Dim strGipsStart As String
        Dim strGipsEnd As String
        Dim strSyobyoName2 As String
        Dim strKaisiDay2 As String
        Dim strKanryoDay2 As String
        Dim strMikomi2 As String
        Dim strSyobyoName3 As String
        Dim strKaisiDay3 As String
        Dim strKanryoDay3 As String
        Dim strMikomi3 As String
        Dim strSyobyoName4 As String
        Dim strKaisiDay4 As String
        Dim strMikomi4 As String
        Dim strSyobyoName5 As String
        Dim strKaisiDay5 As String
        Dim strKanryoDay5 As String
        Dim strMikomi5 As String
        Dim strTeido As String
        Dim strKeizoku As String
        Dim strKiou As String
        Dim strNStart As String
        Dim strGStart As String
        Dim strNisu As String
        Dim strKotei As String
        Dim strKangoStart As String
        Dim strKangoEnd As String
        Dim strKNisu As String
        Dim strRiyu As String
        Dim strTenki As String
        Dim strFileName As String

        Dim strWHERE As String
        Dim strSQL As String

        ' Every value starts as the unquoted word NULL, so a control left blank puts SQL NULL into
        ' its column. A filled control replaces it with a quoted literal: a zip box holding
        ' 123-4567 becomes '123-4567', while an empty box stays NULL.
        strDrName = "NULL"
        strName = "NULL"
        strKanaName = "NULL"
        strSex = "NULL"
        strBirthDay = "NULL"
        strZip = "NULL"
        strAddress = "NULL"
        strSyoken = "NULL"
        strSyobyoName = "NULL"
        strKaisiDay = "NULL"
        strKanryoDay = "NULL"
        strKanryoDay4 = "NULL"
        strJyusyoDay = "NULL"
        strKeikaNaiyou = "NULL"
        strIshiki = "NULL"
        strKiouUmu = "NULL"
        strMikomi = "NULL"
        strKoisyoUmu = "NULL"
        strShindanDay = "NULL"
        strGEnd = "NULL"
        strNNisu = "NULL"
        strGNisu = "NULL"
        strGipsStart = "NULL"
        strGipsEnd = "NULL"
        strSyobyoName2 = "NULL"
        strKaisiDay2 = "NULL"
        strKanryoDay2 = "NULL"
        strMikomi2 = "NULL"
        strSyobyoName3 = "NULL"
        strKaisiDay3 = "NULL"
        strKanryoDay3 = "NULL"
        strMikomi3 = "NULL"
        strSyobyoName4 = "NULL"
        strKaisiDay4 = "NULL"
        strMikomi4 = "NULL"
        strSyobyoName5 = "NULL"
        strKaisiDay5 = "NULL"
        strKanryoDay5 = "NULL"
        strMikomi5 = "NULL"
        strTeido = "NULL"
        strKeizoku = "NULL"
        strKiou = "NULL"
        strNStart = "NULL"
        strNEnd = "NULL"
        strGStart = "NULL"
        strNisu = "NULL"
        strKotei = "NULL"
        strKangoStart = "NULL"
        strKangoEnd = "NULL"
        strKNisu = "NULL"
        strRiyu = "NULL"
        strTenki = "NULL"
        strFileName = "NULL"

        ' The birth date is parsed before anything else. Empty or unparsable txtBirth text throws
        ' here, so no SQL runs, the message box appears and -1 is returned. CStr turns the parsed
        ' date back into text in the current culture's format.
        Try
            '生年月日
            strBirthDay = CStr(Date.Parse(txtBirth.Text))

            '患者名
            If txtName.Text.Length > 0 Then strName = "'" & txtName.Text.Replace("'", "''") & "'"
            ' Free-text values have each single quote doubled before they are wrapped in quotes,
            ' so the input a'b becomes 'a''b' and the literal stays closed in the right place.
            If txtKana.Text.Length > 0 Then strKanaName = "'" & txtKana.Text.Replace("'", "''") & "'"
            '性別
            If cmbSex.Text.Length > 0 Then strSex = "'" & cmbSex.Text.Replace("'", "''") & "'"
            '生年月日
            If strBirthDay.Length > 0 Then strBirthDay = "'" & strBirthDay & "'"

            '医師名
            If cmbDoctor.Text.Length > 0 Then strDrName = "'" & cmbDoctor.Text.Replace("'", "''") & "'"
            '傷病名
            If txtByomei1.Text.Length > 0 Then strSyobyoName = "'" & txtByomei1.Text.Replace("'", "''") & "'"
            '開始日
            If Not String.IsNullOrEmpty(txtSDay1.Value) Then strKaisiDay = "'" & txtSDay1.Text.Trim() & "'"
            '終了日
            If Not String.IsNullOrEmpty(txtEDay1.Value) Then strKanryoDay = "'" & txtEDay1.Text.Trim() & "'"
            '見込み
            If cmbMikomi1.Text.Length > 0 Then strMikomi = "'" & cmbMikomi1.Text.Replace("'", "''") & "'"
            '受傷日
            If Not String.IsNullOrEmpty(txtJyusyoDay.Value) Then strJyusyoDay = "'" & txtJyusyoDay.Text.Trim() & "'"
            '症状経過
            If txtKeika.Text.Length > 0 Then strKeikaNaiyou = "'" & txtKeika.Text.Replace("'", "''") & "'"
            '意識障害
            If cmbIshiki.Text.Length > 0 Then strIshiki = "'" & cmbIshiki.Text.Replace("'", "''") & "'"
            '既往症有無
            If cmbKiou.Text.Length > 0 Then strKiouUmu = "'" & cmbKiou.Text.Replace("'", "''") & "'"
            '後遺症有無
            If cmbKoisyo.Text.Length > 0 Then strKoisyoUmu = "'" & cmbKoisyo.Text.Replace("'", "''") & "'"
            '診断日
            If Not String.IsNullOrEmpty(txtShindanDay.Value) Then strShindanDay = "'" & txtShindanDay.Text.Trim() & "'"

            '傷病名２
            If txtByomei2.Text.Length > 0 Then
                ' Diagnoses 2 to 5 are read only when their name box has text. If the name is
                ' blank, any dates and outlook entered for that row still go out as NULL. Their
                ' dates come from .Value, tested against Nothing and inserted without trimming or
                ' quote doubling. Diagnosis 1 differs: it tests Value with IsNullOrEmpty and
                ' writes Text.Trim().
                strSyobyoName2 = "'" & txtByomei2.Text.Replace("'", "''") & "'"
                If Not txtSDay2.Value Is Nothing Then strKaisiDay2 = "'" & txtSDay2.Value & "'"
                If Not txtEDay2.Value Is Nothing Then strKanryoDay2 = "'" & txtEDay2.Value & "'"
                If cmbMikomi2.Text.Length > 0 Then strMikomi2 = "'" & cmbMikomi2.Text.Replace("'", "''") & "'"
            End If
            '傷病名３
            If txtByomei3.Text.Length > 0 Then
                strSyobyoName3 = "'" & txtByomei3.Text.Replace("'", "''") & "'"
                If Not txtSDay3.Value Is Nothing Then strKaisiDay3 = "'" & txtSDay3.Value & "'"
                If Not txtEDay3.Value Is Nothing Then strKanryoDay3 = "'" & txtEDay3.Value & "'"
                If cmbMikomi3.Text.Length > 0 Then strMikomi3 = "'" & cmbMikomi3.Text.Replace("'", "''") & "'"
            End If
            '傷病名４
            If txtByomei4.Text.Length > 0 Then
                strSyobyoName4 = "'" & txtByomei4.Text.Replace("'", "''") & "'"
                If Not txtSDay4.Value Is Nothing Then strKaisiDay4 = "'" & txtSDay4.Value & "'"
                ' The fourth end date is stored in strKanryoDay4, which the SET clause writes to
                ' 終了日4 together with the other diagnosis-4 values.
                If Not txtEDay4.Value Is Nothing Then strKanryoDay4 = "'" & txtEDay4.Value & "'"
                If cmbMikomi4.Text.Length > 0 Then strMikomi4 = "'" & cmbMikomi4.Text.Replace("'", "''") & "'"
            End If
            '傷病名５
            If txtByomei5.Text.Length > 0 Then
                strSyobyoName5 = "'" & txtByomei5.Text.Replace("'", "''") & "'"
                If Not txtSDay5.Value Is Nothing Then strKaisiDay5 = "'" & txtSDay5.Value & "'"
                If Not txtEDay5.Value Is Nothing Then strKanryoDay5 = "'" & txtEDay5.Value & "'"
                If cmbMikomi5.Text.Length > 0 Then strMikomi5 = "'" & cmbMikomi5.Text.Replace("'", "''") & "'"
            End If

            '郵便番号
            If txtZip.Text.Length > 0 Then strZip = "'" & txtZip.Text.Replace("'", "''") & "'"
            '住所
            If txtAddress.Text.Length > 0 Then strAddress = "'" & txtAddress.Text.Replace("'", "''") & "'"
            '検査所見
            If txtSyoken.Text.Length > 0 Then strSyoken = "'" & txtSyoken.Text.Replace("'", "''") & "'"
            '意識程度
            If txtTeido.Text.Length > 0 Then strTeido = "'" & txtTeido.Text.Replace("'", "''") & "'"
            '意識期間
            If txtKeizoku.Text.Length > 0 Then strKeizoku = "'" & txtKeizoku.Text.Replace("'", "''") & "'"
            '既往症
            If txtKiou.Text.Length > 0 Then strKiou = "'" & txtKiou.Text.Replace("'", "''") & "'"
            '入院開始
            If Not txtNday1.Value Is Nothing Then
                ' The admission end date and day count are read only when the start date has a
                ' value. Without a start date, all three columns are written as NULL even if the
                ' other boxes are filled.
                strNStart = "'" & txtNday1.Value & "'"
                If Not txtNday2.Value Is Nothing Then strNEnd = "'" & txtNday2.Value & "'"
                '入院日数
                If txtNNisu.Text.Length > 0 Then strNNisu = "'" & txtNNisu.Text.Replace("'", "''") & "'"
            End If

            '通院開始
            If Not txtGDay1.Value Is Nothing Then
                ' Same dependency for outpatient care: the end date, 通院日数 and 実日数 are taken only
                ' when txtGDay1 has a value.
                strGStart = "'" & txtGDay1.Value & "'"
                If Not txtGDay2.Value Is Nothing Then strGEnd = "'" & txtGDay2.Value & "'"
                '通院日数
                If txtGNisu.Text.Length > 0 Then strGNisu = "'" & txtGNisu.Text.Replace("'", "''") & "'"
                '実日数
                If txtNisu.Text.Length > 0 Then strNisu = "'" & txtNisu.Text.Replace("'", "''") & "'"
            End If

            'ギプス開始
            If Not txtGipsDay1.Value Is Nothing Then
                ' The cast end date and the fixture text are read only when the cast start date
                ' has a value.
                strGipsStart = "'" & txtGipsDay1.Value & "'"
                If Not txtGipsDay2.Value Is Nothing Then strGipsEnd = "'" & txtGipsDay2.Value & "'"
                '固定名
                If txtKotei.Text.Length > 0 Then strKotei = "'" & txtKotei.Text.Replace("'", "''") & "'"
            End If
            '付添看護開始
            If Not txtKangoDay1.Value Is Nothing Then
                ' The attendant-care end date, day count and reason all depend on txtKangoDay1
                ' having a value. Otherwise they are written as NULL.
                strKangoStart = "'" & txtKangoDay1.Value & "'"
                If Not txtKangoDay2.Value Is Nothing Then strKangoEnd = "'" & txtKangoDay2.Value & "'"
                '付添日数
                If txtKNisu.Text.Length > 0 Then strKNisu = "'" & txtKNisu.Text.Replace("'", "''") & "'"
                '付添理由
                If txtRiyu.Text.Length > 0 Then strRiyu = "'" & txtRiyu.Text.Replace("'", "''") & "'"
            End If
            '転帰
            If cmbTenki.Text.Length > 0 Then strTenki = "'" & cmbTenki.Text.Replace("'", "''") & "'"

            'ファイル名
            If strPDFFileName.Length > 0 Then strFileName = "'" & strPDFFileName.Replace("'", "''") & "'"

            ' Every column is always written, so any field left blank overwrites the stored value
            ' with NULL.
            strSQL = "UPDATE 診断書データ SET 氏名=" & strName & ",カナ氏名=" & strKanaName & ",性別=" & strSex & ",生年月日=" & strBirthDay & ",医師名=" & strDrName & ",傷病名1=" & strSyobyoName & ",開始日1=" & strKaisiDay & ",終了日1=" & strKanryoDay & ",見込み1=" & strMikomi
            ' 更新日 is filled with the current time, converted to text in the current culture and
            ' quoted directly, so every update also refreshes this column.
            strSQL = strSQL & ",受傷日=" & strJyusyoDay & ",症状経過=" & strKeikaNaiyou & ",意識障害=" & strIshiki & ",既往症の有無=" & strKiouUmu & ",後遺症の有無=" & strKoisyoUmu & ",診断日=" & strShindanDay & ",更新日='" & Date.Now & "'"
            ' Diagnoses 2 to 5 are written even when they were skipped above, so clearing a
            ' diagnosis name on the form clears its stored dates and outlook as well.
            strSQL = strSQL & ",傷病名2=" & strSyobyoName2 & ",開始日2=" & strKaisiDay2 & ",終了日2=" & strKanryoDay2 & ",見込み2=" & strMikomi2 & ",傷病名3=" & strSyobyoName3 & ",開始日3=" & strKaisiDay3 & ",終了日3=" & strKanryoDay3 & ",見込み3=" & strMikomi3
            strSQL = strSQL & ",傷病名4=" & strSyobyoName4 & ",開始日4=" & strKaisiDay4 & ",終了日4=" & strKanryoDay4 & ",見込み4=" & strMikomi4 & ",傷病名5=" & strSyobyoName5 & ",開始日5=" & strKaisiDay5 & ",終了日5=" & strKanryoDay5 & ",見込み5=" & strMikomi5
            strSQL = strSQL & ",郵便番号=" & strZip & ",住所=" & strAddress & ",検査所見=" & strSyoken & ",意識障害程度=" & strTeido & ",意識障害期間=" & strKeizoku & ",既往症=" & strKiou & ",入院開始=" & strNStart & ",入院終了=" & strNEnd & ",入院日数=" & strNNisu
            strSQL = strSQL & ",通院開始=" & strGStart & ",通院終了=" & strGEnd & ",通院日数=" & strGNisu & ",実日数=" & strNisu & ",ギプス開始=" & strGipsStart & ",ギプス終了=" & strGipsEnd & ",固定具=" & strKotei
            ' ファイル名 comes from the form-level strPDFFileName. If that value is Nothing, its
            ' .Length call throws and the update ends with -1. If it is empty, the column is set
            ' to NULL.
            strSQL = strSQL & ",付添看護開始=" & strKangoStart & ",付添看護終了=" & strKangoEnd & ",付添日数=" & strKNisu & ",付添理由=" & strRiyu & ",転帰=" & strTenki & ",ファイル名=" & strFileName

            'WHEREを設定
            strWHERE = " WHERE 患者番号='" & txtCode.Text.Replace("'", "''") & "' AND 作成日='" & txtSakuseiDay.Value & "'"

            ' An intDBType of 1 selects the SQL Server helpers, and any other value falls through
            ' to the Compact helpers. Each branch opens, executes the SET clause with the WHERE
            ' appended, then closes, in that order.
            If intDBType = 1 Then
                'SQLサーバーの場合
                '更新系SQL実行(SQLServer用)----------------------------------------------------
                flgSQLopen = DB_Open_SQL()

                ' The full statement has the form UPDATE 診断書データ SET ... WHERE 患者番号='code' AND
                ' 作成日='date'. The second argument, 0, is passed through to the execute helper
                ' unchanged.
                flgSQLopen = Execute_Query(strSQL & strWHERE, 0)
                flgSQLclose = DB_Close_SQL()
            Else
                'MSCompactの場合
                '更新系SQL実行(MSCompact用)----------------------------------------------------
                flgSQLopen = DB_Open_Compact()

                ' Same statement and argument as the SQL Server branch, sent through the Compact
                ' execute helper instead.
                flgSQLopen = Execute_Query_Compact(strSQL & strWHERE, 0)
                flgSQLclose = DB_Close_Compact()
            End If
        Catch ex As Exception
            ' The cursor is reset to the default before the message box, so an error never leaves
            ' a busy cursor showing behind the dialog.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Any exception, whether it comes from parsing, string building or a database helper,
            ' is reported to the caller as -1.
            flgSQLopen = -1

        End Try

        Return flgSQLopen
    End Function

#Region "項目固有設定"
    ''' <summary>
    ''' 傷病項目のダブルクリック時に参照呼出
    ''' </summary>
    Private Sub txtKeika_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeika.DoubleClick

        ' The search word is cleared, this box's reference number is set and the box is stored as
        ' the target, and only then is Show_InputData called. Show_InputData reads these
        ' form-level values, so all three assignments must come before the call.
        strNowSansyoWord = ""
        intNowSansyoNumber = 1
        objNowSansyo = txtKeika
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Same steps as the txtKeika handler. Only the reference number (2 here) and the target
    ''' control differ.
    ''' </summary>
    Private Sub txtSyoken_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSyoken.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 2
        objNowSansyo = txtSyoken
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Reference number 3, with txtTeido as the target control.
    ''' </summary>
    Private Sub txtTeido_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTeido.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 3
        objNowSansyo = txtTeido
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Reference number 4, with txtKeizoku as the target control.
    ''' </summary>
    Private Sub txtKeizoku_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeizoku.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 4
        objNowSansyo = txtKeizoku
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Reference number 5, with txtKiou as the target control.
    ''' </summary>
    Private Sub txtKiou_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKiou.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 5
        objNowSansyo = txtKiou
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Reference number 6, with txtKotei as the target control.
    ''' </summary>
    Private Sub txtKotei_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKotei.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 6
        objNowSansyo = txtKotei
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Reference number 7, the last of the sequence that starts at 1 for txtKeika. The handlers
    ''' cover the numbers 1 to 7, one for each double-clickable box.
    ''' </summary>
    Private Sub txtRiyu_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRiyu.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 7
        objNowSansyo = txtRiyu
        Show_InputData()

    End Sub
#End Region

End Class
