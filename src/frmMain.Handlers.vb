Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports VB = Microsoft.VisualBasic
Imports VBReport.XlsReportCtrl
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' objNowByomei tells frmByomeiMasterSearch which text box to read on load and write on OK;
    ''' here it is txtByomei5.
    ''' </summary>
    Private Sub cmdByomei5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdByomei5.Click

        '傷病名選択
        objNowByomei = txtByomei5

        Dim frmSub As New frmByomeiMasterSearch
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        ' Each dialog opened in this file is a fresh instance and is disposed as soon as
        ' ShowDialog returns.
        frmSub.Dispose()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        Dim intRC As Integer

        ' Clear_Field leaves txtCode as typed, and focus goes back to it.
        intRC = Clear_Field()

        txtCode.Focus()

    End Sub

    Private Sub cmdCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCode.Click

        Dim intRC As Integer
        Dim strSQL As String

        If txtCode.Text.Length = 0 Then Exit Sub

        '①コード検索(前回記録)

        '登録
        intWEdit = 0

        ' intWEdit stays 0, so a later save inserts a new record even though earlier data is
        ' shown; single quotes in the number are doubled so it stays one SQL literal, and rows
        ' come newest 作成日 first.
        strSQL = "SELECT * FROM 診断書データ WHERE 患者番号='" & txtCode.Text.Replace("'", "''") & "'" & " ORDER BY 作成日 DESC"

        '修正項目クリア
        intRC = Clear_Field()

        '２重登録防止用ファイル
        strPDFFileName = ""

        'DB接続
        If intDBType = 1 Then

            ' Set_Data gets the second argument 0 here and 1 from cmdEdit_Click; the connection is
            ' opened only for that call and closed right after, and the Compact functions follow
            ' the same sequence when intDBType is not 1.
            intRC = DB_Open_SQL()

            'データ取得と表示
            intRC = Set_Data(strSQL, 0)

            'DB切断
            intRC = DB_Close_SQL()

        Else

            intRC = DB_Open_Compact()

            'データ取得と表示
            intRC = Set_Data_Compact(strSQL, 0)

            'DB切断
            intRC = DB_Close_Compact()

        End If

        '患者情報は変更可
        txtCode.Enabled = True
        ' Both stay editable after a lookup by number, unlike after cmdEdit_Click, which locks
        ' them.
        txtSakuseiDay.Enabled = True

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Dim intRC As Integer

        If txtCode.Text.Length = 0 Then
            MessageBox.Show("患者番号を指定して下さい。", "開始エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Editing goes on only if strSearchSQL is non-empty once frmDataSelect closes; otherwise
        ' the handler exits and the form is untouched.
        Dim frmSub As New frmDataSelect
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

        '検索画面から場合
        If strSearchSQL.Length > 0 Then

            '修正
            intWEdit = 1

            '氏名でチェックしているかしてないか
            chkPerson.Checked = False

            '２重登録防止用ファイル
            strPDFFileName = ""

            '修正項目クリア
            intRC = Clear_Field()

            'DB接続
            If intDBType = 1 Then

                ' intWEdit = 1 routes the next save to Update_Data, and the record is loaded from
                ' strSearchSQL with the second argument 1.
                intRC = DB_Open_SQL()

                'データ取得と表示
                intRC = Set_Data(strSearchSQL, 1)

                'DB切断
                intRC = DB_Close_SQL()

            Else

                ' Same load through the Compact functions, with the same second argument 1.
                intRC = DB_Open_Compact()

                'データ取得と表示
                intRC = Set_Data_Compact(strSearchSQL, 1)
                'DB切断
                intRC = DB_Close_Compact()

            End If

            '患者情報は変更不可
            txtCode.Enabled = False
            ' Code and creation date stay locked while editing until a save or a new lookup by
            ' number enables them again.
            txtSakuseiDay.Enabled = False

        Else
            Exit Sub

        End If

    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click

        Me.Close()

    End Sub
    Private Sub cmdORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdORCA.Click

        Dim strKanjyaCode As String = ""
        Dim intRC As Integer = 0

        ' If the open fails, cnORCA is Nothing and ORCA_Get_PatientData returns -1 without filling
        ' any field.
        strNowKanjyaCode = ""

        'ORCA接続
        intRC = Open_ORCA_DB()

        If txtCode.Text.Length = 0 Then

            '患者検索（複数が考えられるとき）
            objORCAPatientCode = txtCode
            ' With no number typed, the search dialog fills this form through the objORCAPatient*
            ' controls pointed at its fields here.
            objORCAPatientName = txtName
            objORCAPatientKana = txtKana
            objORCAPatientSex = Nothing
            objORCAPatientSex2 = cmbSex
            objORCAPatientBirthday = txtBirth
            objORCAPatientZip = txtZip
            objORCAPatientAddress = txtAddress

            Dim frmSub As New frmPatientSearchORCA2
            frmSub.ShowInTaskbar = False
            frmSub.ShowDialog(Me)
            frmSub.Dispose()

            objORCAPatientName = Nothing
            objORCAPatientKana = Nothing
            objORCAPatientSex = Nothing
            objORCAPatientSex2 = Nothing
            objORCAPatientBirthday = Nothing
            objORCAPatientZip = Nothing
            objORCAPatientAddress = Nothing

        Else

            '単一ユーザチェック
            strKanjyaCode = Create_OrcaKanjyaCode(txtCode.Text)
            ' The typed number is padded to the five-digit form first, so 12 is looked up as
            ' 00012.
            intRC = ORCA_Get_PatientData(strKanjyaCode)

            If intRC = 0 Then
                txtKana.Text = strORCAPatientKana
                txtName.Text = strORCAPatientName
                ' strORCAPatientBirth is yyyy/mm/dd, so CDate parses it, and the date is shown in
                ' the era form, such as R6/5/1.
                txtBirth.Text = Convert_Date_Wareki(CDate(strORCAPatientBirth), 3)
                cmbSex.Text = strORCAPatientSex
                txtZip.Text = strORCAPatientHomeZip
                ' The street part is appended to the address with no separator.
                txtAddress.Text = strORCAPatientHomeAdd & strORCAPatientHomeAdd2
            End If

        End If

        'ORCA切断
        intRC = Close_ORCA_DB()

    End Sub

    Private Sub cmdORCAByomei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdORCAByomei.Click

        If txtCode.Text.Length = 0 Then
            MessageBox.Show("患者情報を指定して下さい。", "処理エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A filled kana field is taken to mean that a patient lookup has already run.
        If txtKana.Text.Length = 0 Then
            MessageBox.Show("患者検索を行ってから実行して下さい。", "開始エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim frmSub As New frmByomei_ORCA
        ' The patient passes to frmByomei_ORCA through the strNow* globals, set before the dialog
        ' opens.
        strNowpatientCode = txtCode.Text
        strNowpatientKana = txtKana.Text
        strNowPatientName = txtName.Text
        strNowpatientBirthDay = txtBirth.Text
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        Dim intRC As Integer

        Cursor.Current = Cursors.WaitCursor

        '２重登録防止用ファイル
        strPDFFileName = ""

        'チェック
        intRC = Check_Data()
        ' A failed check has already shown its message; the cursor is reset on each early exit.
        If intRC = -1 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '印刷開始
        intRC = Print_Start()

        '挿入or更新
        If chkPreview.Checked = False Then
            ' With preview checked nothing is saved and the form keeps its contents; otherwise the
            ' record is inserted or updated by intWEdit after printing, and the form is cleared
            ' only after a successful save.
            If intWEdit = 0 Then
                intRC = Save_Data()
            Else
                intRC = Update_Data()
            End If
            If intRC = -1 Then
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            '画面クリア
            intRC = Clear_Field()
            ' After a save the form returns to new-record mode with code and date editable; unlike
            ' cmdSave_Click, txtCode keeps its value and chkPerson is not reset.
            strPDFFileName = ""

            '登録
            intWEdit = 0

            '患者情報は変更可
            txtCode.Enabled = True
            txtSakuseiDay.Enabled = True

        End If

        Cursor.Current = Cursors.Default


    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim intRC As Integer

        Cursor.Current = Cursors.WaitCursor

        'チェック
        intRC = Check_Data()
        If intRC = -1 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '挿入or更新
        If intWEdit = 0 Then
            ' Same insert-or-update choice as cmdPrint_Click, without printing; a -1 leaves the
            ' form as entered so the user can correct it.
            intRC = Save_Data()
        Else
            intRC = Update_Data()
        End If
        If intRC = -1 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '画面クリア
        intRC = Clear_Field()
        strPDFFileName = ""

        '登録
        intWEdit = 0

        '患者情報は変更可
        txtCode.Enabled = True
        txtSakuseiDay.Enabled = True

        '氏名でチェックする
        chkPerson.Checked = True

        '次の画面へ
        txtCode.Text = ""
        ' Clear_Field never touches txtCode, so it is blanked just above for the next patient.
        txtCode.Focus()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub cmdZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZip.Click

        If txtZip.Text.Length = 0 Then Exit Sub

        '郵便番号検索
        strZipWebServiceSearchZip = txtZip.Text
        ' The zip code and the target text box go to frmZipService through the basZipService
        ' globals.
        objZipWebServiceReturn = txtAddress

        Dim frmSub As New frmZipService
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intRC As Integer
        Dim i As Integer

        Try

            '無料試用期間
            intFreeDay = 30

            'プロダクトコード１(未入力の時はパスワード入力を求めない)
            strProductID1 = "BY"
            'プロダクトコード２(未入力の時はパスワード入力を求めない)
            strProductID2 = "QE"

            'パスワード→簡易　方式
            intPassHoushiki = 1
            strMemberHP = "http://www.vendor.example/pass/member_shindansyo_jibai.htm"

            ' The trial dialog runs before any setting is read from the ini file.
            Dim frmSub As New frmKaniPass
            frmSub.ShowInTaskbar = False
            frmSub.ShowDialog(Me)
            frmSub.Dispose()

            ' frmKaniPass sets -1 whenever it closes without the trial button, and End then stops
            ' the whole program before the rest of this handler runs.
            If intUserComplet = -1 Then End

            Dim strCMD As String = Get_CommandLine()
            If strCMD.Length > 0 AndAlso strCMD.Trim = "Debug55" Then
                intUserComplet = 1
            End If


            'レジストリ取得
            intRC = Get_Sys()

            '郵便番号検索
            intRC = Get_Sys_ZipService()

            'DB種類をレジストリから取得
            intRC = Get_Sys_DBType()

            'デフォルトのデータベースファイル名（SQLサーバCE用）
            strDefaultFileName = "shindansyo_jibai.sdf"

            ' Only the settings for the chosen type are read, so the other type's name keeps its
            ' empty initial value.
            If intDBType = 1 Then

                'ADO.NET用
                intRC = Get_SysADO()

            Else
                '１回だけのやりとり
                intRC = Get_Sys_Compact()

            End If

            ' Because only one of the two names was loaded, this fires when the selected type's
            ' name is empty; the connection string below is built after the dialog closes, from
            ' whatever the module fields hold then.
            If strDBFilename.Length = 0 AndAlso strDBFileNameCE.Length = 0 Then

                MessageBox.Show("データベースの設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This uses the default instance of frmOptionDB3, whereas mnuToolDB_Click opens a
                ' new one.
                frmOptionDB3.ShowDialog(Me)

            End If

            If intDBType = 1 Then

                '接続文字列作成
                strConnectionString = Create_Connection()

            Else

                '接続文字列作成
                strConnectionStringCE = Create_Connection_Compact()

            End If

            'マニュアル
            mnuHelpManual.Enabled = IO.File.Exists(Get_AppPath() & "\manual.pdf")

            'ORCA用
            intRC = Get_Sys_ORCA2()

            'ORCAボタンを表示するか
            cmdORCA.Visible = strORCAIPAddress.Length > 0
            ' The ORCA buttons appear only when an address is set; mnuToolORCA_Click recomputes
            ' this after its dialog.
            cmdORCAByomei.Visible = strORCAIPAddress.Length > 0

            ' Every date picker is given Today and then Nothing, so each one starts empty;
            ' Check_Data and Clear_Field both treat Nothing as not entered.
            txtSDay1.Value = Today
            txtSDay2.Value = Today
            txtSDay3.Value = Today
            txtSDay4.Value = Today
            txtSDay5.Value = Today
            txtSDay1.Value = Nothing
            txtSDay2.Value = Nothing
            txtSDay3.Value = Nothing
            txtSDay4.Value = Nothing
            txtSDay5.Value = Nothing

            txtEDay1.Value = Today
            txtEDay2.Value = Today
            txtEDay3.Value = Today
            txtEDay4.Value = Today
            txtEDay5.Value = Today
            txtEDay1.Value = Nothing
            txtEDay2.Value = Nothing
            txtEDay3.Value = Nothing
            txtEDay4.Value = Nothing
            txtEDay5.Value = Nothing

            txtJyusyoDay.Value = Today
            txtJyusyoDay.Value = Nothing

            txtNday1.Value = Today
            txtNday2.Value = Today
            txtNday1.Value = Nothing
            txtNday2.Value = Nothing

            txtGDay1.Value = Today
            txtGDay2.Value = Today
            txtGDay1.Value = Nothing
            txtGDay2.Value = Nothing

            txtGipsDay1.Value = Today
            txtGipsDay2.Value = Today
            txtGipsDay1.Value = Nothing
            txtGipsDay2.Value = Nothing

            txtKangoDay1.Value = Today
            txtKangoDay2.Value = Today
            txtKangoDay1.Value = Nothing
            txtKangoDay2.Value = Nothing

            txtShindanDay.Value = Today
            txtShindanDay.Value = Nothing

            txtSakuseiDay.Value = Today
            txtSakuseiDay.Value = Nothing

            ' The zip button works only when the ZipService Use key is exactly 1.
            cmdZip.Enabled = intZipWebService = 1

            '医師名
            intDoctorCount = Get_Doctor()
            ' The count from Get_Doctor drives a 1-based loop over strDoctorName, so index 0 is
            ' never read, and a count of 0 adds nothing.
            If intDoctorCount > 0 Then
                For i = 1 To intDoctorCount
                    cmbDoctor.Items.Add(strDoctorName(i))
                Next
            End If

        Catch ex As Exception
            ' Any exception during setup is shown, and the form still opens with whatever was set
            ' up before it.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click

        Me.Close()

    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click

        ' The menu is enabled only if manual.pdf existed at startup; Process.Start opens it with
        ' the program registered for that file type.
        System.Diagnostics.Process.Start(Get_AppPath() & "\manual.pdf")

    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click

        Dim frmSub As New frmAbout2
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuHistorySearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistorySearch.Click

        Dim frmSub As New frmSearch
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuToolDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolDB.Click

        Dim frmSub As New frmOptionDB3
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuToolGetByomei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolGetByomei.Click

        Dim frmSub As New frmGetByomeiMaster
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuToolGetSyusyoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolGetSyusyoku.Click

        Dim frmSub As New frmGetSyusyokuMaster
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click

        Dim frmSub As New frmOption
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click

        Dim frmSub As New frmORCASetting2_2
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

        'ORCAボタンを表示するか
        cmdORCA.Visible = strORCAIPAddress.Length > 0
        ' The settings dialog may have changed strORCAIPAddress, so visibility is recomputed the
        ' same way as in frmMain_Load.
        cmdORCAByomei.Visible = strORCAIPAddress.Length > 0

    End Sub

    Private Sub mnuToolZipService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolZipService.Click

        Dim frmSub As New frmOptionZipService
        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub txtGNisu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGNisu.Enter

        ' The day count is filled only when the box is empty and both dates are set, so a typed
        ' value is never overwritten; day 1 to day 10 fills in 10.
        If txtGNisu.Text.Length = 0 Then
            If IsDate(txtGDay1.Value) AndAlso IsDate(txtGDay2.Value) Then
                txtGNisu.Text = Calc_Days(CDate(txtGDay1.Value), CDate(txtGDay2.Value)).ToString
            End If
        End If

    End Sub

    Private Sub txtKNisu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKNisu.Enter

        ' Same rule as txtGNisu_Enter, using txtKangoDay1 and txtKangoDay2.
        If txtKNisu.Text.Length = 0 Then
            If IsDate(txtKangoDay1.Value) AndAlso IsDate(txtKangoDay2.Value) Then
                txtKNisu.Text = Calc_Days(CDate(txtKangoDay1.Value), CDate(txtKangoDay2.Value)).ToString
            End If
        End If

    End Sub

    Private Sub txtNNisu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNNisu.Enter

        ' Same rule as txtGNisu_Enter, using txtNday1 and txtNday2.
        If txtNNisu.Text.Length = 0 Then
            If IsDate(txtNday1.Value) AndAlso IsDate(txtNday2.Value) Then
                txtNNisu.Text = Calc_Days(CDate(txtNday1.Value), CDate(txtNday2.Value)).ToString
            End If
        End If

    End Sub

    Private Function Check_Data() As Integer

        ' Starting at -1 makes every early Exit Function report failure; only passing every check
        ' reaches the 0 at the end.
        Check_Data = -1

        Try
            '未入力チェック

            '患者情報は必須
            If txtCode.Text.Length = 0 OrElse txtKana.Text.Length = 0 OrElse _
                txtName.Text.Length = 0 OrElse cmbSex.Text.Length = 0 OrElse _
                txtBirth.Text.Length = 0 Then

                MessageBox.Show("患者情報が未入力です。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            If IsDate(txtBirth.Text) = False Then
                MessageBox.Show("生年月日の入力形式が誤りです。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If

            '傷病名１は必須
            If txtByomei1.Text.Length = 0 OrElse txtSDay1.Value Is Nothing Then

                MessageBox.Show("傷病名１の病名・開始日のいずれかが指定されていません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            If txtJyusyoDay.Value Is Nothing OrElse txtKeika.Text.Length = 0 Then

                MessageBox.Show("受傷日か症状経過が指定されていません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            '入院期間・通院期間のどちらか一つは必ず入れる
            If txtNday1.Value Is Nothing AndAlso txtNday2.Value Is Nothing AndAlso txtGDay1.Value Is Nothing AndAlso txtGDay2.Value Is Nothing Then

                ' At least one of the four period dates must be set; the two checks below then
                ' require that a period with one end set also has the other.
                MessageBox.Show("入院期間と通院期間のどちらも指定されていません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            If (txtNday1.Value Is Nothing) <> (txtNday2.Value Is Nothing) Then

                ' (a Is Nothing) <> (b Is Nothing) is True when exactly one end is set: a start
                ' with no end gives False <> True, so the check fails.
                MessageBox.Show("入院期間はどちらも指定して下さい。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            If (txtGDay1.Value Is Nothing) <> (txtGDay2.Value Is Nothing) Then

                MessageBox.Show("通院期間はどちらも指定して下さい。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            If txtShindanDay.Value Is Nothing OrElse txtSakuseiDay.Value Is Nothing OrElse _
                cmbDoctor.Text.Length = 0 Then

                MessageBox.Show("診断日、作成日か医師名が指定されていません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function

            End If

            Check_Data = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Check_Data = -1
        End Try

    End Function
    ''' <summary>
    ''' Nothing here assigns the return value, so it is always 0, even after an error message;
    ''' txtCode, chkPerson and intWEdit are left for callers to set.
    ''' </summary>
    Private Function Clear_Field() As Integer

        Try
            txtKana.Text = ""
            txtName.Text = ""
            cmbSex.Text = ""
            txtBirth.Text = ""
            txtZip.Text = ""
            txtAddress.Text = ""

            txtByomei1.Text = ""
            txtSDay1.Value = Nothing
            txtEDay1.Value = Nothing
            cmbMikomi1.Text = ""

            txtByomei2.Text = ""
            txtSDay2.Value = Nothing
            txtEDay2.Value = Nothing
            cmbMikomi2.Text = ""

            txtByomei3.Text = ""
            txtSDay3.Value = Nothing
            txtEDay3.Value = Nothing
            cmbMikomi3.Text = ""

            txtByomei4.Text = ""
            txtSDay4.Value = Nothing
            txtEDay4.Value = Nothing
            cmbMikomi4.Text = ""

            txtByomei5.Text = ""
            txtSDay5.Value = Nothing
            txtEDay5.Value = Nothing

            txtJyusyoDay.Value = Nothing

            txtKeika.Text = ""
            txtSyoken.Text = ""
            cmbIshiki.Text = ""
            txtTeido.Text = ""
            txtKeizoku.Text = ""
            cmbKiou.Text = ""
            txtKiou.Text = ""
            cmbKoisyo.Text = ""

            txtNday1.Value = Nothing
            txtNday2.Value = Nothing
            txtNNisu.Text = ""

            txtGDay1.Value = Nothing
            txtGDay2.Value = Nothing
            txtGNisu.Text = ""

            txtNisu.Text = ""

            txtGipsDay1.Value = Nothing
            txtGipsDay2.Value = Nothing
            txtKotei.Text = ""

            txtKangoDay1.Value = Nothing
            txtKangoDay2.Value = Nothing
            txtKNisu.Text = ""

            txtRiyu.Text = ""

            txtShindanDay.Value = Nothing
            cmbTenki.Text = ""
            txtSakuseiDay.Value = Nothing
            cmbDoctor.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
End Class
