' Lets the user browse the current patient's recorded disease names, read through Npgsql from a
' PostgreSQL database, and copy chosen rows into five slots that can then be carried over to
' frmMain. On load the form clears the slots, opens the database, builds the five grid columns and
' fills them from a query keyed on the patient code. Each cmdByomeiN button copies the grid's
' current row into slot N. cmdTenki copies every slot that has a name to the matching frmMain
' controls. Every close path runs FormClosing, which closes the database opened in Load.
Imports System
Imports Npgsql
Imports System.Data.SqlServerCe
Imports VB = Microsoft.VisualBasic

Public Class frmByomei_ORCA

    ''' <summary>
    ''' Copies the grid's current row into slot 1. Cells 1 to 4 hold the name, start date, end date
    ''' and outcome text in the layout made by Set_Grid and filled by Set_Data. The main-name marker
    ''' in column 0 is not copied.
    ''' </summary>
    Private Sub cmdByomei1_Click(sender As Object, e As System.EventArgs) Handles cmdByomei1.Click
        Dim intRow As Integer
        Dim strByomei As String
        Dim strKaishi As String
        Dim strSyuryo As String
        Dim strMikomi As String
        ' With no rows there is nothing to copy, so the handler returns before it reads
        ' CurrentCellAddress.
        If dgvData.Rows.Count = 0 Then Return
        With dgvData
            ' CurrentCellAddress.Y is the row index. Set_Grid turns on FullRowSelect, so a click
            ' on any cell marks the whole row.
            intRow = .CurrentCellAddress.Y
            strByomei = .Rows(intRow).Cells(1).Value
            strKaishi = .Rows(intRow).Cells(2).Value
            strSyuryo = .Rows(intRow).Cells(3).Value
            strMikomi = .Rows(intRow).Cells(4).Value
        End With
        Dim dlgRes As DialogResult
        ' The user is asked only when the slot already holds a name. Answering No returns before
        ' any slot control changes.
        If txtByomei1.Text.Length > 0 Then
            dlgRes = MessageBox.Show("現在の " & txtByomei1.Text & " を置き換えますか？",
                        "上書き確認", MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question)
            If dlgRes = Windows.Forms.DialogResult.No Then Return
        End If
        txtByomei1.Text = strByomei
        ' An empty start or end cell leaves that control's earlier value in place, so a slot can
        ' keep a date from a previous row. Date.Parse uses the current culture, so the text from
        ' Convert_ORCADate must be in a form it accepts.
        If String.IsNullOrEmpty(strKaishi) = False Then txtSDay1.Value = Date.Parse(strKaishi)
        If String.IsNullOrEmpty(strSyuryo) = False Then txtEDay1.Value = Date.Parse(strSyuryo)
        ' Holds the outcome text from Set_Data, or Nothing when the row's code was not one of the
        ' mapped values.
        cmbMikomi1.Text = strMikomi

    End Sub

    ''' <summary>
    ''' Same steps as cmdByomei1_Click, but the target is slot 2 (txtByomei2, txtSDay2, txtEDay2,
    ''' cmbMikomi2).
    ''' </summary>
    Private Sub cmdByomei2_Click(sender As Object, e As System.EventArgs) Handles cmdByomei2.Click
        Dim intRow As Integer
        Dim strByomei As String
        Dim strKaishi As String
        Dim strSyuryo As String
        Dim strMikomi As String
        If dgvData.Rows.Count = 0 Then Return
        With dgvData
            intRow = .CurrentCellAddress.Y
            strByomei = .Rows(intRow).Cells(1).Value
            strKaishi = .Rows(intRow).Cells(2).Value
            strSyuryo = .Rows(intRow).Cells(3).Value
            strMikomi = .Rows(intRow).Cells(4).Value
        End With
        Dim dlgRes As DialogResult
        If txtByomei2.Text.Length > 0 Then
            dlgRes = MessageBox.Show("現在の " & txtByomei2.Text & " を置き換えますか？",
                        "上書き確認", MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question)
            If dlgRes = Windows.Forms.DialogResult.No Then Return
        End If
        txtByomei2.Text = strByomei
        If String.IsNullOrEmpty(strKaishi) = False Then txtSDay2.Value = Date.Parse(strKaishi)
        If String.IsNullOrEmpty(strSyuryo) = False Then txtEDay2.Value = Date.Parse(strSyuryo)
        cmbMikomi2.Text = strMikomi

    End Sub

    ''' <summary>
    ''' Same steps as cmdByomei1_Click, but the target is slot 3.
    ''' </summary>
    Private Sub cmdByomei3_Click(sender As Object, e As System.EventArgs) Handles cmdByomei3.Click
        Dim intRow As Integer
        Dim strByomei As String
        Dim strKaishi As String
        Dim strSyuryo As String
        Dim strMikomi As String
        If dgvData.Rows.Count = 0 Then Return
        With dgvData
            intRow = .CurrentCellAddress.Y
            strByomei = .Rows(intRow).Cells(1).Value
            strKaishi = .Rows(intRow).Cells(2).Value
            strSyuryo = .Rows(intRow).Cells(3).Value
            strMikomi = .Rows(intRow).Cells(4).Value
        End With
        Dim dlgRes As DialogResult
        If txtByomei3.Text.Length > 0 Then
            dlgRes = MessageBox.Show("現在の " & txtByomei3.Text & " を置き換えますか？",
                        "上書き確認", MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question)
            If dlgRes = Windows.Forms.DialogResult.No Then Return
        End If
        txtByomei3.Text = strByomei
        If String.IsNullOrEmpty(strKaishi) = False Then txtSDay3.Value = Date.Parse(strKaishi)
        If String.IsNullOrEmpty(strSyuryo) = False Then txtEDay3.Value = Date.Parse(strSyuryo)
        cmbMikomi3.Text = strMikomi

    End Sub

    ''' <summary>
    ''' Same steps as cmdByomei1_Click, but the target is slot 4.
    ''' </summary>
    Private Sub cmdByomei4_Click(sender As Object, e As System.EventArgs) Handles cmdByomei4.Click
        Dim intRow As Integer
        Dim strByomei As String
        Dim strKaishi As String
        Dim strSyuryo As String
        Dim strMikomi As String
        If dgvData.Rows.Count = 0 Then Return
        With dgvData
            intRow = .CurrentCellAddress.Y
            strByomei = .Rows(intRow).Cells(1).Value
            strKaishi = .Rows(intRow).Cells(2).Value
            strSyuryo = .Rows(intRow).Cells(3).Value
            strMikomi = .Rows(intRow).Cells(4).Value
        End With
        Dim dlgRes As DialogResult
        If txtByomei4.Text.Length > 0 Then
            dlgRes = MessageBox.Show("現在の " & txtByomei4.Text & " を置き換えますか？",
                                    "上書き確認", MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question)
            If dlgRes = Windows.Forms.DialogResult.No Then Return
        End If
        txtByomei4.Text = strByomei
        If String.IsNullOrEmpty(strKaishi) = False Then txtSDay4.Value = Date.Parse(strKaishi)
        If String.IsNullOrEmpty(strSyuryo) = False Then txtEDay4.Value = Date.Parse(strSyuryo)
        cmbMikomi4.Text = strMikomi

    End Sub

    ''' <summary>
    ''' Same steps as cmdByomei1_Click, but the target is slot 5.
    ''' </summary>
    Private Sub cmdByomei5_Click(sender As Object, e As System.EventArgs) Handles cmdByomei5.Click
        Dim intRow As Integer
        Dim strByomei As String
        Dim strKaishi As String
        Dim strSyuryo As String
        Dim strMikomi As String
        If dgvData.Rows.Count = 0 Then Return
        With dgvData
            intRow = .CurrentCellAddress.Y
            strByomei = .Rows(intRow).Cells(1).Value
            strKaishi = .Rows(intRow).Cells(2).Value
            strSyuryo = .Rows(intRow).Cells(3).Value
            strMikomi = .Rows(intRow).Cells(4).Value
        End With
        Dim dlgRes As DialogResult
        If txtByomei5.Text.Length > 0 Then
            dlgRes = MessageBox.Show("現在の " & txtByomei5.Text & " を置き換えますか？",
                        "上書き確認", MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question)
            If dlgRes = Windows.Forms.DialogResult.No Then Return
        End If
        txtByomei5.Text = strByomei
        If String.IsNullOrEmpty(strKaishi) = False Then txtSDay5.Value = Date.Parse(strKaishi)
        If String.IsNullOrEmpty(strSyuryo) = False Then txtEDay5.Value = Date.Parse(strSyuryo)
        cmbMikomi5.Text = strMikomi

    End Sub

    'キャンセルボタン
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        '終了する
        Me.Close()
    End Sub

    '戻る
    Private Sub cmdTenki_Click(sender As Object, e As System.EventArgs) Handles cmdTenki.Click
        ' Writes to the default frmMain instance. A slot is copied only when its name is not
        ' empty, so an empty slot here leaves the matching frmMain slot as it was instead of
        ' blanking it.
        With frmMain
            '主病名
            If Me.txtByomei1.Text.Length > 0 Then
                .txtByomei1.Text = Me.txtByomei1.Text
                .txtSDay1.Value = Me.txtSDay1.Value
                .txtEDay1.Value = Me.txtEDay1.Value
                .cmbMikomi1.Text = Me.cmbMikomi1.Text
            End If
            '傷病名(1)
            If Me.txtByomei2.Text.Length > 0 Then
                .txtByomei2.Text = Me.txtByomei2.Text
                .txtSDay2.Value = Me.txtSDay2.Value
                .txtEDay2.Value = Me.txtEDay2.Value
                .cmbMikomi2.Text = Me.cmbMikomi2.Text
            End If
            '傷病名(2)
            If Me.txtByomei3.Text.Length > 0 Then
                .txtByomei3.Text = Me.txtByomei3.Text
                .txtSDay3.Value = Me.txtSDay3.Value
                .txtEDay3.Value = Me.txtEDay3.Value
                .cmbMikomi3.Text = Me.cmbMikomi3.Text
            End If
            '傷病名(3)
            If Me.txtByomei4.Text.Length > 0 Then
                .txtByomei4.Text = Me.txtByomei4.Text
                .txtSDay4.Value = Me.txtSDay4.Value
                .txtEDay4.Value = Me.txtEDay4.Value
                .cmbMikomi4.Text = Me.cmbMikomi4.Text
            End If
            '傷病名(4)
            If Me.txtByomei5.Text.Length > 0 Then
                .txtByomei5.Text = Me.txtByomei5.Text
                .txtSDay5.Value = Me.txtSDay5.Value
                .txtEDay5.Value = Me.txtEDay5.Value
                .cmbMikomi5.Text = Me.cmbMikomi5.Text
            End If
        End With

        '終了する
        Me.Close()

    End Sub

    ' 閉じるとき
    Private Sub frmByomei_ORCA_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim intRet As Integer

        ' Pairs with Open_ORCA_DB in Load. Because this runs on FormClosing, it covers cmdClose,
        ' cmdTenki and the window's own close box. The return value is ignored.
        intRet = Close_ORCA_DB()    'ORCADBを閉じる
    End Sub

    '起動時
    Private Sub frmByomei_ORCA_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The order matters: clear the slots, open the database, build the grid columns, show the
        ' patient, then query. Set_Data writes into columns that Set_Grid must already have
        ' created.
        Dim intRet As Integer
        Dim strWSQL As String
        Dim strPtnum As String

        ' Shows the same icon as the main form.
        Me.Icon = frmMain.Icon

        '傷病名クリア
        txtByomei1.Text = ""
        txtSDay1.Value = Nothing
        txtEDay1.Value = Nothing
        cmbMikomi1.Text = ""

        '傷病名クリア
        txtByomei2.Text = ""
        txtSDay2.Value = Nothing
        txtEDay2.Value = Nothing
        cmbMikomi2.Text = ""

        '傷病名クリア
        txtByomei3.Text = ""
        txtSDay3.Value = Nothing
        txtEDay3.Value = Nothing
        cmbMikomi3.Text = ""

        '傷病名クリア
        txtByomei4.Text = ""
        txtSDay4.Value = Nothing
        txtEDay4.Value = Nothing
        cmbMikomi4.Text = ""

        '傷病名クリア
        txtByomei5.Text = ""
        txtSDay5.Value = Nothing
        txtEDay5.Value = Nothing


        ' The return values of Open_ORCA_DB and Set_Grid are not checked, so the query still runs
        ' after a failure. Any error then appears through Set_Data's own message box.
        intRet = Open_ORCA_DB()
        intRet = Set_Grid()     '明細グリッドの設定

        '患者情報の枠に取り込む
        Me.lbCode.Text = strNowpatientCode
        Me.lbKana.Text = strNowpatientKana
        Me.lbName.Text = strNowPatientName
        ' CDate throws if strNowpatientBirthDay cannot be read as a date, so a valid birthday
        ' string is a precondition for the form to load.
        Me.lbBirth.Text = Convert_Date_Wareki(CDate(strNowpatientBirthDay), 3)
        Me.lbAge.Text = Age(CDate(strNowpatientBirthDay), Date.Today) & "歳"


        ' The patient code from lbCode is converted into the value compared against
        ' tbl_ptnum.ptnum.
        strPtnum = Create_OrcaKanjyaCode(Me.lbCode.Text)
        '対象データ抽出
        strWSQL = "select tbl_ptnum.ptnum,  tbl_ptbyomei.* from tbl_ptbyomei INNER JOIN tbl_ptnum ON tbl_ptbyomei.ptid=tbl_ptnum.ptid WHERE ptnum='" + Replace(strPtnum, "'", "''") + "'"
        ' The query joins disease rows to patient numbers on ptid. Single quotes in the code are
        ' doubled so the value stays inside the SQL literal: for example A'B becomes 'A''B'.
        intRet = Set_Data(strWSQL)
    End Sub

    ''' <summary>
    ''' Refills dgvData from strWSQL. It returns 0 when the Try block finishes, whether or not any
    ''' rows came back, and -1 when an exception was caught.
    ''' </summary>
    Private Function Set_Data(ByVal strWSQL As String) As Integer

        ' Starts as -1 and becomes 0 only when the Try block runs to its end.
        Dim intRet As Integer = -1
        Dim intRowIdx As Integer = 0
        Dim intLoopCnt As Integer = 0

        Try

            'カーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor


            '一覧クリア
            With Me.dgvData
                '再表示を止める
                .Visible = False
                '一覧クリア
                If .Rows.Count > 0 Then
                    ' The loop bound is taken once, before the first pass, so each pass removes
                    ' the current top row. For example, three rows means three passes of
                    ' RemoveAt(0), which empties the grid.
                    For intLoopCnt = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next intLoopCnt
                End If
                '再表示
                .Visible = True
            End With

            '存在チェック
            intRet = Execute_QueryNpgSQL(strWSQL, 1)
            ' The query helper leaves its reader in the shared NpgsqlDataRdr, which is read right
            ' after the call. No reader or an empty result leaves the grid empty.
            If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows = True Then
                ' Starts at -1 so the first increment gives 0, which matches the index of the
                ' first row added to the grid just cleared.
                intRowIdx = -1
                With Me.dgvData
                    .Visible = False

                    Do While NpgsqlDataRdr.Read
                        intRowIdx = intRowIdx + 1
                        .Rows.Add()
                        '主傷病名
                        If Not IsDBNull(NpgsqlDataRdr("syubyoflg")) Then
                            ' Only a flag of "1" marks the row with 主. Any other value leaves
                            ' column 0 blank.
                            If NpgsqlDataRdr("syubyoflg").ToString.Trim = "1" Then
                                .Rows(intRowIdx).Cells(0).Value = "主"
                            End If
                        End If
                        '傷病名
                        If Not IsDBNull(NpgsqlDataRdr("byomei")) Then
                            If NpgsqlDataRdr("byomei").ToString.Trim.Length > 0 Then
                                .Rows(intRowIdx).Cells(1).Value = NpgsqlDataRdr("byomei").ToString.Trim
                            End If
                        End If
                        '開始日
                        If Not IsDBNull(NpgsqlDataRdr("sryymd")) Then
                            If NpgsqlDataRdr("sryymd").ToString.Trim.Length > 0 Then
                                ' The start date from sryymd is formatted by Convert_ORCADate.
                                ' This text is what the cmdByomei handlers later pass to
                                ' Date.Parse.
                                .Rows(intRowIdx).Cells(2).Value = Convert_ORCADate(CType(NpgsqlDataRdr("sryymd"), String))
                            End If
                        End If
                        '終了日
                        If Not IsDBNull(NpgsqlDataRdr("tenkiymd")) Then
                            If NpgsqlDataRdr("tenkiymd").ToString.Trim.Length > 0 Then
                                ' The end date from tenkiymd goes through the same conversion into
                                ' column 3.
                                .Rows(intRowIdx).Cells(3).Value = Convert_ORCADate(CType(NpgsqlDataRdr("tenkiymd"), String))
                            End If
                        End If

                        '見込み
                        If Not IsDBNull(NpgsqlDataRdr("tenkikbn")) Then
                            ' Maps the outcome code to text: 1 becomes 治癒, 2 死亡, 3 中止 and 8 移行.
                            ' Any other code leaves column 4 empty, and copying that row then sets
                            ' the slot's combo to Nothing.
                            If NpgsqlDataRdr("tenkikbn").ToString.Trim.Length > 0 Then
                                If NpgsqlDataRdr("tenkikbn").ToString.Trim = "1" Then
                                    .Rows(intRowIdx).Cells(4).Value = "治癒"
                                ElseIf NpgsqlDataRdr("tenkikbn").ToString.Trim = "2" Then
                                    .Rows(intRowIdx).Cells(4).Value = "死亡"
                                ElseIf NpgsqlDataRdr("tenkikbn").ToString.Trim = "3" Then
                                    .Rows(intRowIdx).Cells(4).Value = "中止"
                                ElseIf NpgsqlDataRdr("tenkikbn").ToString.Trim = "8" Then
                                    .Rows(intRowIdx).Cells(4).Value = "移行"
                                End If
                            End If
                        End If
                    Loop

                    ' The grid is hidden while rows are added and shown again once all of them are
                    ' in.
                    .Visible = True
                End With
                '閉じる
                NpgsqlDataRdr.Close()
                ' The reader is closed once all rows are read. Focus moves to the grid so a row
                ' can be chosen right away.
                dgvData.Focus()


            End If

            intRet = 0  '正常終了

        Catch ex As Exception
            ' An exception can happen while the grid is hidden, so it is shown again here. intRet
            ' stays -1.
            Me.dgvData.Visible = True
            Cursor.Current = Cursors.Default
            'エラーメッセージの表示
            MessageBox.Show(ex.Message, "エラー発生", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        'カーソルを元に戻す
        Cursor.Current = Cursors.Default

        Return intRet

    End Function

    '明細のグリッドの書式設定
    Private Function Set_Grid() As Integer

        ' Returns 0 when the layout is applied and -1 when an exception is caught. Load does not
        ' check the value.
        Dim intRet As Integer = 0
        Dim column As DataGridViewColumn

        'カーソルを砂時計にする
        Cursor.Current = Cursors.WaitCursor

        Try
            ' The grid is hidden while its columns are built.
            dgvData.Visible = False

            '行の高さ設定
            dgvData.RowTemplate.Height = 21

            '行ヘッダーの書式設定
            dgvData.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'Column1
            dgvData.Columns.Add("column1", "主病名")
            ' The indexes 0 to 4 set here are the ones Set_Data writes and the cmdByomei handlers
            ' read: the marker, name, start date, end date and outcome text.
            dgvData.Columns(0).HeaderText = "主病名"
            dgvData.Columns(0).Width = 60
            dgvData.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'Column2
            dgvData.Columns.Add("column2", "名称")
            dgvData.Columns(1).HeaderText = "名称"
            dgvData.Columns(1).Width = 320
            dgvData.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'Column3
            dgvData.Columns.Add("column3", "開始日")
            dgvData.Columns(2).HeaderText = "開始日"
            dgvData.Columns(2).Width = 110
            dgvData.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'Column4
            dgvData.Columns.Add("column4", "終了日")
            dgvData.Columns(3).HeaderText = "終了日"
            dgvData.Columns(3).Width = 110
            dgvData.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'Column5
            dgvData.Columns.Add("column5", "転記")
            dgvData.Columns(4).HeaderText = "転記"
            dgvData.Columns(4).Width = 90
            dgvData.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


            'ソート禁止
            For Each column In dgvData.Columns
                ' With sorting off, the rows stay in the order the reader returned them and a
                ' header click cannot reorder them.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            'グリッドは行選択にする
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect


            dgvData.Visible = True

            intRet = 0

        Catch ex As Exception

            'エラーメッセージの表示
            MessageBox.Show(ex.Message, "エラー発生", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' On failure the grid may stay hidden, because the Visible = True step above is
            ' skipped.
            intRet = -1

        End Try

        Return intRet

    End Function

End Class
