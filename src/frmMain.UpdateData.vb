Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the form into the single 診断書データ row selected by patient number and creation date.
    ''' Because both are in the WHERE clause, editing either one updates a different row or none at
    ''' all.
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
        Dim strKyufuT As String

        Dim strSyobyoName As String
        Dim strKaisiDay As String
        Dim strKanryoDay As String
        Dim strTourokuDay As String
        Dim strJyusyoDay As String
        Dim strKeikaNaiyou As String
        Dim strHassyouTime As String
        Dim strHassyouTimeF As String
        Dim strTetugaku As String
        Dim strNinkaDay As String
        Dim strKakuninDay As String

        Dim strNLast As String
        Dim strSeiki As String

        Dim strNStart As String
        Dim strNEnd As String
        Dim strNNisu As String
        Dim strGNisu As String
        Dim strFukuyou1 As String
        Dim strFukuyou2 As String
        Dim strFukuyou3 As String
        Dim strFukuyou4 As String
        Dim strFukuyou5 As String
        Dim strFukuyou6 As String
        Dim strFukuyou7 As String
        Dim strFukuyou8 As String
        Dim strFukuyou9 As String
        Dim strFukuyou10 As String
        Dim strKotei As String
        Dim strGNaiyou As String
        Dim strKoukiKen As String
        Dim strTimeMail As String
        Dim strTimeMF As String
        Dim strKennkaranoR As String
        Dim strKennkaMF As String
        Dim strKiou As String
        Dim strIsidousyaKofuID As String
        Dim strIsidousyaID As String
        Dim strSubeki As String
        Dim strSDay1 As String
        Dim strMFSta As String
        Dim strMFEnd As String
        Dim strSDay2 As String
        Dim strSDay3 As String
        Dim strSDay4 As String
        Dim strSDay5 As String

        Dim strWHERE As String
        Dim strSQL As String

        ' Each value starts as the bare text NULL and is replaced by a quoted literal only when
        ' its field has input. Untouched values go into the SET list unquoted and clear the
        ' column.
        strDrName = "NULL"
        strName = "NULL"
        strKanaName = "NULL"
        strSex = "NULL"
        strBirthDay = "NULL"
        strZip = "NULL"
        strAddress = "NULL"
        strKyufuT = "NULL"
        strSyobyoName = "NULL"
        strKaisiDay = "NULL"
        strKanryoDay = "NULL"
        strTourokuDay = "NULL"
        strJyusyoDay = "NULL"
        strKeikaNaiyou = "NULL"
        strHassyouTime = "NULL"
        strHassyouTimeF = "NULL"
        strTetugaku = "NULL"
        strNinkaDay = "NULL"
        strKakuninDay = "NULL"
        strSeiki = "NULL"
        strNStart = "NULL"
        strNEnd = "NULL"
        strNNisu = "NULL"
        strGNisu = "NULL"
        strFukuyou1 = "NULL"
        strFukuyou2 = "NULL"
        strFukuyou3 = "NULL"
        strFukuyou4 = "NULL"
        strFukuyou5 = "NULL"
        strFukuyou6 = "NULL"
        strFukuyou7 = "NULL"
        strFukuyou8 = "NULL"
        strFukuyou9 = "NULL"
        strFukuyou10 = "NULL"
        strKotei = "NULL"
        strGNaiyou = "NULL"
        strKoukiKen = "NULL"
        strTimeMail = "NULL"
        strTimeMF = "NULL"
        strKennkaranoR = "NULL"
        strKennkaMF = "NULL"
        strKiou = "NULL"
        strIsidousyaKofuID = "NULL"
        strNLast = "NULL"
        strIsidousyaID = "NULL"
        strSubeki = "NULL"
        strSDay1 = "NULL"
        strMFSta = "NULL"
        strMFEnd = "NULL"
        strSDay2 = "NULL"
        strSDay3 = "NULL"
        strSDay4 = "NULL"
        strSDay5 = "NULL"

        ' Date.Parse throws on an empty or unreadable birth date, so the Catch below runs and no
        ' UPDATE is sent. The other fields are never saved without a valid birth date.
        Try
            '生年月日
            strBirthDay = CStr(Date.Parse(txtBirth.Text))

            '患者名
            If txtName.Text.Length > 0 Then strName = "'" & txtName.Text.Replace("'", "''") & "'"
            ' Every text value doubles its single quotes so it stays inside one SQL string
            ' literal.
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
            If cmbMikomi1.Text.Length > 0 Then strTetugaku = "'" & cmbMikomi1.Text.Replace("'", "''") & "'"
            '受傷日
            If Not String.IsNullOrEmpty(txtJyusyoDay.Value) Then strJyusyoDay = "'" & txtJyusyoDay.Text.Trim() & "'"
            '症状経過
            If txtKeika.Text.Length > 0 Then strKeikaNaiyou = "'" & txtKeika.Text.Replace("'", "''") & "'"
            '意識障害
            If cmbIshiki.Text.Length > 0 Then strHassyouTime = "'" & cmbIshiki.Text.Replace("'", "''") & "'"
            '既往症有無
            If cmbKiou.Text.Length > 0 Then strHassyouTimeF = "'" & cmbKiou.Text.Replace("'", "''") & "'"
            '後遺症有無
            If cmbKoisyo.Text.Length > 0 Then strNinkaDay = "'" & cmbKoisyo.Text.Replace("'", "''") & "'"
            '診断日
            If Not String.IsNullOrEmpty(txtShindanDay.Value) Then strKakuninDay = "'" & txtShindanDay.Text.Trim() & "'"

            '傷病名２
            If txtByomei2.Text.Length > 0 Then
                ' Slot 2 is written only when its injury name is filled. With the name blank, its
                ' dates and outlook are stored as NULL even if they were entered. Slots 3 to 5
                ' follow the same rule, but slot 1 is always written.
                strFukuyou1 = "'" & txtByomei2.Text.Replace("'", "''") & "'"
                ' Slots 2 to 5 insert the picker's Value as it is, while slot 1 uses the trimmed
                ' Text.
                If Not txtSDay2.Value Is Nothing Then strFukuyou2 = "'" & txtSDay2.Value & "'"
                If Not txtEDay2.Value Is Nothing Then strFukuyou3 = "'" & txtEDay2.Value & "'"
                If cmbMikomi2.Text.Length > 0 Then strFukuyou4 = "'" & cmbMikomi2.Text.Replace("'", "''") & "'"
            End If
            '傷病名３
            If txtByomei3.Text.Length > 0 Then
                strFukuyou5 = "'" & txtByomei3.Text.Replace("'", "''") & "'"
                If Not txtSDay3.Value Is Nothing Then strFukuyou6 = "'" & txtSDay3.Value & "'"
                If Not txtEDay3.Value Is Nothing Then strFukuyou7 = "'" & txtEDay3.Value & "'"
                If cmbMikomi3.Text.Length > 0 Then strFukuyou8 = "'" & cmbMikomi3.Text.Replace("'", "''") & "'"
            End If
            '傷病名４
            If txtByomei4.Text.Length > 0 Then
                strFukuyou9 = "'" & txtByomei4.Text.Replace("'", "''") & "'"
                If Not txtSDay4.Value Is Nothing Then strFukuyou10 = "'" & txtSDay4.Value & "'"
                If Not txtEDay4.Value Is Nothing Then strTourokuDay = "'" & txtEDay4.Value & "'"
                If cmbMikomi4.Text.Length > 0 Then strKotei = "'" & cmbMikomi4.Text.Replace("'", "''") & "'"
            End If
            '傷病名５
            If txtByomei5.Text.Length > 0 Then
                strGNaiyou = "'" & txtByomei5.Text.Replace("'", "''") & "'"
                If Not txtSDay5.Value Is Nothing Then strKoukiKen = "'" & txtSDay5.Value & "'"
                If Not txtEDay5.Value Is Nothing Then strTimeMail = "'" & txtEDay5.Value & "'"
                If cmbMikomi5.Text.Length > 0 Then strTimeMF = "'" & cmbMikomi5.Text.Replace("'", "''") & "'"
            End If

            '郵便番号
            If txtZip.Text.Length > 0 Then strZip = "'" & txtZip.Text.Replace("'", "''") & "'"
            '住所
            If txtAddress.Text.Length > 0 Then strAddress = "'" & txtAddress.Text.Replace("'", "''") & "'"
            '検査所見
            If txtSyoken.Text.Length > 0 Then strKyufuT = "'" & txtSyoken.Text.Replace("'", "''") & "'"
            '意識程度
            If txtTeido.Text.Length > 0 Then strKennkaranoR = "'" & txtTeido.Text.Replace("'", "''") & "'"
            '意識期間
            If txtKeizoku.Text.Length > 0 Then strKennkaMF = "'" & txtKeizoku.Text.Replace("'", "''") & "'"
            '既往症
            If txtKiou.Text.Length > 0 Then strKiou = "'" & txtKiou.Text.Replace("'", "''") & "'"
            '入院開始
            If Not txtNday1.Value Is Nothing Then
                ' The end date and day count are kept only when a start date exists. Clearing the
                ' start date nulls all three hospital columns.
                strIsidousyaKofuID = "'" & txtNday1.Value & "'"
                If Not txtNday2.Value Is Nothing Then strNLast = "'" & txtNday2.Value & "'"
                '入院日数
                If txtNNisu.Text.Length > 0 Then strNStart = "'" & txtNNisu.Text.Replace("'", "''") & "'"
            End If

            '通院開始
            If Not txtGDay1.Value Is Nothing Then
                ' The end date and both day counts depend on the outpatient start date, in the
                ' same way as the hospital period.
                strIsidousyaID = "'" & txtGDay1.Value & "'"
                If Not txtGDay2.Value Is Nothing Then strSeiki = "'" & txtGDay2.Value & "'"
                '通院日数
                If txtGNisu.Text.Length > 0 Then strNEnd = "'" & txtGNisu.Text.Replace("'", "''") & "'"
                '実日数
                If txtNisu.Text.Length > 0 Then strSubeki = "'" & txtNisu.Text.Replace("'", "''") & "'"
            End If

            'ギプス開始
            If Not txtGipsDay1.Value Is Nothing Then
                ' The end date and fixation device are kept only when a cast start date exists.
                strNNisu = "'" & txtGipsDay1.Value & "'"
                If Not txtGipsDay2.Value Is Nothing Then strGNisu = "'" & txtGipsDay2.Value & "'"
                '固定名
                If txtKotei.Text.Length > 0 Then strSDay1 = "'" & txtKotei.Text.Replace("'", "''") & "'"
            End If
            '付添看護開始
            If Not txtKangoDay1.Value Is Nothing Then
                ' The end date, day count and reason depend on the nursing start date.
                strMFSta = "'" & txtKangoDay1.Value & "'"
                If Not txtKangoDay2.Value Is Nothing Then strMFEnd = "'" & txtKangoDay2.Value & "'"
                '付添日数
                If txtKNisu.Text.Length > 0 Then strSDay2 = "'" & txtKNisu.Text.Replace("'", "''") & "'"
                '付添理由
                If txtRiyu.Text.Length > 0 Then strSDay3 = "'" & txtRiyu.Text.Replace("'", "''") & "'"
            End If
            '転帰
            If cmbTenki.Text.Length > 0 Then strSDay4 = "'" & cmbTenki.Text.Replace("'", "''") & "'"

            'ファイル名
            If strPDFFileName.Length > 0 Then strSDay5 = "'" & strPDFFileName.Replace("'", "''") & "'"

            ' Variable names do not match their columns. For example, strTourokuDay feeds 終了日4,
            ' strSDay1 feeds 固定具 and strNStart feeds 入院日数. Follow this SET list, not the names,
            ' when moving a value. Every column is always written, so any field left blank
            ' overwrites the stored value with NULL.
            strSQL = "UPDATE 診断書データ SET 氏名=" & strName & ",カナ氏名=" & strKanaName & ",性別=" & strSex & ",生年月日=" & strBirthDay & ",医師名=" & strDrName & ",傷病名1=" & strSyobyoName & ",開始日1=" & strKaisiDay & ",終了日1=" & strKanryoDay & ",見込み1=" & strTetugaku
            ' The update date comes from Date.Now, converted to text with the current culture's
            ' date format.
            strSQL = strSQL & ",受傷日=" & strJyusyoDay & ",症状経過=" & strKeikaNaiyou & ",意識障害=" & strHassyouTime & ",既往症の有無=" & strHassyouTimeF & ",後遺症の有無=" & strNinkaDay & ",診断日=" & strKakuninDay & ",更新日='" & Date.Now & "'"
            strSQL = strSQL & ",傷病名2=" & strFukuyou1 & ",開始日2=" & strFukuyou2 & ",終了日2=" & strFukuyou3 & ",見込み2=" & strFukuyou4 & ",傷病名3=" & strFukuyou5 & ",開始日3=" & strFukuyou6 & ",終了日3=" & strFukuyou7 & ",見込み3=" & strFukuyou8
            strSQL = strSQL & ",傷病名4=" & strFukuyou9 & ",開始日4=" & strFukuyou10 & ",終了日4=" & strTourokuDay & ",見込み4=" & strKotei & ",傷病名5=" & strGNaiyou & ",開始日5=" & strKoukiKen & ",終了日5=" & strTimeMail & ",見込み5=" & strTimeMF
            strSQL = strSQL & ",郵便番号=" & strZip & ",住所=" & strAddress & ",検査所見=" & strKyufuT & ",意識障害程度=" & strKennkaranoR & ",意識障害期間=" & strKennkaMF & ",既往症=" & strKiou & ",入院開始=" & strIsidousyaKofuID & ",入院終了=" & strNLast & ",入院日数=" & strNStart
            strSQL = strSQL & ",通院開始=" & strIsidousyaID & ",通院終了=" & strSeiki & ",通院日数=" & strNEnd & ",実日数=" & strSubeki & ",ギプス開始=" & strNNisu & ",ギプス終了=" & strGNisu & ",固定具=" & strSDay1
            strSQL = strSQL & ",付添看護開始=" & strMFSta & ",付添看護終了=" & strMFEnd & ",付添日数=" & strSDay2 & ",付添理由=" & strSDay3 & ",転帰=" & strSDay4 & ",ファイル名=" & strSDay5

            'WHEREを設定
            strWHERE = " WHERE 患者番号='" & txtCode.Text.Replace("'", "''") & "' AND 作成日='" & txtSakuseiDay.Value & "'"

            ' Only the value 1 selects SQL Server. Every other value goes to the compact database.
            If intDBType = 1 Then
                'SQLサーバーの場合
                '更新系SQL実行(SQLServer用)----------------------------------------------------
                flgSQLopen = DB_Open_SQL()

                ' The open result is overwritten here, so the function returns whatever
                ' Execute_Query gives back.
                flgSQLopen = Execute_Query(strSQL & strWHERE, 0)
                flgSQLclose = DB_Close_SQL()
            Else
                'MSCompactの場合
                '更新系SQL実行(MSCompact用)----------------------------------------------------
                flgSQLopen = DB_Open_Compact()

                ' This uses the same statement as the SQL Server branch, so the SET list must stay
                ' valid for both engines.
                flgSQLopen = Execute_Query_Compact(strSQL & strWHERE, 0)
                flgSQLclose = DB_Close_Compact()
            End If
        Catch ex As Exception
            ' The cursor is reset before the message box, so it is not left in a busy state while
            ' the error is shown.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            flgSQLopen = -1

        End Try

        Return flgSQLopen
    End Function

#Region "項目固有設定"
    ''' <summary>
    ''' 傷病項目のダブルクリック時に参照呼出
    ''' </summary>
    Private Sub txtKeika_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeika.DoubleClick

        ' The word is cleared and the number and target control are set before Show_InputData
        ' runs. Numbers 1 to 7 each belong to one field in this region, so a new field needs an
        ' unused number.
        strNowSansyoWord = ""
        intNowSansyoNumber = 1
        objNowSansyo = txtKeika
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Same pattern as txtKeika, with number 2 for the test findings field.
    ''' </summary>
    Private Sub txtSyoken_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSyoken.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 2
        objNowSansyo = txtSyoken
        Show_InputData()

    End Sub

    Private Sub txtTeido_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTeido.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 3
        objNowSansyo = txtTeido
        Show_InputData()

    End Sub

    Private Sub txtKeizoku_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeizoku.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 4
        objNowSansyo = txtKeizoku
        Show_InputData()

    End Sub

    Private Sub txtKiou_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKiou.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 5
        objNowSansyo = txtKiou
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Number 6 marks the cast fixation device field.
    ''' </summary>
    Private Sub txtKotei_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKotei.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 6
        objNowSansyo = txtKotei
        Show_InputData()

    End Sub

    ''' <summary>
    ''' Number 7 marks the nursing reason field.
    ''' </summary>
    Private Sub txtRiyu_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRiyu.DoubleClick

        strNowSansyoWord = ""
        intNowSansyoNumber = 7
        objNowSansyo = txtRiyu
        Show_InputData()

    End Sub
#End Region

End Class
