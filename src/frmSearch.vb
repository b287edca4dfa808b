' Searches stored medical-certificate records, shows them in a 53-column grid, and lets the user
' open a record's generated file, delete a record, or export the grid to CSV. Load builds the grid
' columns through Set_Grid, then cmdSearch builds a WHERE clause from the filter controls and
' passes it to Set_Data or Set_Data_Compact. intDBType chooses which of these two parallel
' database paths runs. Both loaders write cells by fixed index. The delete and display handlers
' read the file name back from cell 51 and the record ID from cell 52. blnFilling is raised around
' each fill so delete and search refuse to run while rows are still being added.
Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' The grid's column order is shared by Set_Grid, both loaders and the button handlers. Column 51
''' holds the file name and column 52 holds the ID, so moving a column means changing every index
''' that refers to it.
''' </summary>
Public Class frmSearch
    ' True while a loader fills the grid. Its DoEvents lets other clicks through, and a search or
    ' delete then would clear the grid and the reader under it.
    Private blnFilling As Boolean

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Deletes the selected record in three steps, in this order: the database row, then its
    ''' generated file if one exists, then the grid row. It works on one row, found from the grid's
    ''' current cell.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try

            Dim intRtn As Integer
            Dim intCount As Integer
            Dim strFName As String
            Dim strId As String
            Dim strSQL As String
            Dim strWhere As String

            ' A search that is still filling the grid could replace the rows under the index read
            ' below, so deletion is refused while blnFilling is set. An empty grid has no row to
            ' delete.
            If blnFilling OrElse dgvData.Rows.Count = 0 Then
                Exit Sub
            End If

            '選択行
            Dim cellAddress As Point = dgvData.CurrentCellAddress
            ' Set_Grid sets FullRowSelect, so the current cell's Y is the index of the highlighted
            ' row. With no current cell, Y is -1, Rows(-1) throws, and the Catch below shows the
            ' message without deleting anything.
            intCount = cellAddress.Y

            ' Both loaders always write cell 51 (an empty string when there is no file) and cell
            ' 52 for every row they add, so ToString here has a value on loaded rows.
            strFName = dgvData.Rows(intCount).Cells(51).Value.ToString
            strId = dgvData.Rows(intCount).Cells(52).Value.ToString

            If MessageBox.Show("選択しているデータを削除しますか？", _
                                "削除確認", _
                                 MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                '削除処理

                strSQL = "DELETE FROM 診断書データ"
                ' The ID text from cell 52 is appended exactly as the loader stored it, without
                ' quotes.
                strWhere = " WHERE ID=" & strId
                ' intDBType 1 uses the server-side open, execute and close helpers; every other
                ' value uses the Compact helpers. Each branch opens and closes its own connection
                ' around the single statement.
                If intDBType = 1 Then
                    'SQLサーバーへ接続
                    intRtn = DB_Open_SQL()
                    '削除
                    intRtn = Execute_Query(strSQL & strWhere, 0)
                    'SQLサーバークローズ
                    DB_Close_SQL()
                Else
                    'SQLサーバーへ接続
                    intRtn = DB_Open_Compact()
                    '削除
                    intRtn = Execute_Query_Compact(strSQL & strWhere, 0)
                    'SQLサーバークローズ
                    DB_Close_Compact()
                End If
                ' A failed delete has shown its message; the file and the grid row stay.
                If intRtn = -1 Then Exit Sub

                '作成済みファイルを削除
                If File_Found(strFName) = True Then
                    ' The database row is deleted before the file and the grid row. If the delete
                    ' fails, the file and the grid row are left as they were.
                    File.Delete(strFName)
                End If

                '画面から削除
                dgvData.Rows.RemoveAt(intCount)

                ' This message appears only after the database delete returned something other
                ' than -1 and the grid row has been removed.
                MessageBox.Show("削除しました。", _
                                "削除完了", _
                                 MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)


            End If

        Catch ex As Exception

            ' Any exception in the steps above ends the handler here. Any step not yet reached is
            ' skipped; for example, if File.Delete throws, the grid row stays.
            MessageBox.Show(ex.Message, _
                    "エラー発生", _
                     MessageBoxButtons.OK, _
                      MessageBoxIcon.Warning)

        End Try


    End Sub

    ''' <summary>
    ''' Opens the file recorded for the selected row. The path is handed to Process.Start, which,
    ''' given a document path, opens it with the program the system associates with its type.
    ''' </summary>
    Private Sub cmdDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisp.Click

        Dim strFileName As String
        Dim intCount As Integer

        Try

            ' Unlike delete, this handler does not check blnFilling.
            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If

            '選択行
            Dim cellAddress As Point = dgvData.CurrentCellAddress
            ' This is the row index of the current cell, as in cmdDelete. A Y of -1 throws on the
            ' next line and is reported by the Catch.
            intCount = cellAddress.Y

            strFileName = dgvData.Rows(intCount).Cells(51).Value.ToString

            ' The loaders store an empty string in cell 51 when the record has no file name, so
            ' length 0 means no form has been produced for this record.
            If strFileName.Length > 0 Then
                If File_Found(strFileName) = True Then
                    ' The wait cursor covers only the launch call and is set back to Default right
                    ' after it.
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    Process.Start(strFileName)
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                Else
                    ' Chr(13) & Chr(10) is a carriage return and line feed, so the missing path
                    ' appears on its own line under the message.
                    MessageBox.Show("ファイルが見つかりません。" & Chr(13) & Chr(10) & strFileName, _
                                    "帳票表示", _
                                     MessageBoxButtons.OK, _
                                      MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("作成済みの帳票はありません。", _
                                "帳票表示", _
                                 MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, _
                    "エラー発生", _
                     MessageBoxButtons.OK, _
                      MessageBoxIcon.Warning)

        End Try

    End Sub

    ''' <summary>
    ''' Exports the whole grid to a CSV file chosen by the user. Nothing happens when the grid has
    ''' no rows.
    ''' </summary>
    Private Sub cmdOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOut.Click

        Dim intRtn As Integer
        Dim strCSVFName As String
        Dim strFileName As String
        Try

            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If


            ' The suggested name carries a timestamp as year-month-day, a hyphen, then 24-hour
            ' hours, minutes and seconds, so two exports in the same second suggest the same name.
            strFileName = "自賠責診断書データ-" & Date.Now.ToString("yyyyMMdd-HHmmss") & ".csv"
            ' An empty string back from Get_FileName is treated as no file chosen, and nothing is
            ' written.
            strCSVFName = Get_FileName(strFileName, Get_AppPath, "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*", "保存ファイル名")
            If strCSVFName.Length > 0 Then
                ' DGV2CSV returning 0 is taken as success. Any other value shows the generic
                ' failure message.
                intRtn = DGV2CSV(dgvData, strCSVFName)
                If intRtn = 0 Then
                    MessageBox.Show(strCSVFName & "に保存しました。", _
                                    "保存完了", _
                                     MessageBoxButtons.OK, _
                                      MessageBoxIcon.Information)
                Else
                    MessageBox.Show("保存できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, _
                    "エラー発生", _
                     MessageBoxButtons.OK, _
                      MessageBoxIcon.Warning)

        End Try

    End Sub
    ''' <summary>
    ''' Builds a SELECT from the filter controls and loads the matches into the grid. intWCnt
    ''' records whether the clause has started, so the first condition opens with " WHERE " and each
    ''' later one with " AND ". For example, with only the name box holding AB and the doctor box
    ''' holding CD, the clause becomes: WHERE 氏名 LIKE 'AB%' AND 医師名='CD'. With no criteria at all,
    ''' WHERE stays empty and every row is loaded.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click


        Dim intRtn As Integer
        Dim SQL As String
        Dim WHERE As String

        Dim intWCnt As Integer

        ' A search started during a fill would clear the grid and replace the reader that the
        ' running loop is still reading.
        If blnFilling Then Exit Sub

        WHERE = ""
        intWCnt = 0
        ' Load leaves both date Values at Nothing, so this empty branch is the case where no date
        ' range was entered, and no date condition is added.
        If txtSDay1.Value = Nothing AndAlso txtSDay2.Value = Nothing Then

        Else
            ' The date range needs both ends. If only one is set, a warning is shown and the
            ' handler returns before any query runs.
            If Not txtSDay1.Value = Nothing AndAlso Not txtSDay2.Value = Nothing Then
            Else
                MessageBox.Show("期間は両方指定して下さい。", _
                                   "指定エラー", _
                                    MessageBoxButtons.OK, _
                                     MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        SQL = "SELECT * FROM 診断書データ"

        ' The patient code takes priority: when it is filled in, the name box is ignored. Single
        ' quotes are doubled so the text stays inside the SQL string literal. For example, O'K
        ' becomes O''K.
        If Me.txtSCode.Text.Length > 0 Then
            'コード
            WHERE = " WHERE 患者番号='" & Me.txtSCode.Text.Replace("'", "''") & "'"
            intWCnt = 1
        Else
            ' The name is a prefix match: a % is added after the typed text, so AB matches any
            ' name that begins with AB.
            If Me.txtSName.Text.Length > 0 Then
                '氏名
                WHERE = " WHERE 氏名 LIKE '" & Me.txtSName.Text.Replace("'", "''") & "%'"
                intWCnt = 1
            End If
        End If

        ' Only the first date is tested because the check above ensures both are set or both are
        ' empty. The bounds come from the controls' Text and are compared inclusively with >= and
        ' <=.
        If Not Me.txtSDay1.Value = Nothing Then
            '診断日
            If intWCnt = 0 Then
                WHERE = " WHERE (診断日 >='" & Me.txtSDay1.Text & "' AND 診断日<='" & Me.txtSDay2.Text & "')"
                intWCnt = 1
            Else
                WHERE = WHERE & " AND (診断日 >='" & Me.txtSDay1.Text & "' AND 診断日<='" & Me.txtSDay2.Text & "')"
            End If
        End If

        ' Only 傷病名1 is searched. Matches in slots 2 to 5 are not found by this filter.
        If Me.txtSByomei.Text.Length > 0 Then
            '傷病名
            If intWCnt = 0 Then
                WHERE = " WHERE 傷病名1 Like '" & Me.txtSByomei.Text.Replace("'", "''") & "%'"
                intWCnt = 1
            Else
                WHERE = WHERE & " AND 傷病名1 Like '" & Me.txtSByomei.Text.Replace("'", "''") & "%'"
            End If
        End If

        ' The combo's Text is used, so a typed name that is not in the list is still matched
        ' exactly.
        If Me.cmbDoctor.Text.Length > 0 Then
            '医師名
            If intWCnt = 0 Then
                WHERE = " WHERE 医師名='" & Me.cmbDoctor.Text.Replace("'", "''") & "'"
                intWCnt = 1
            Else
                WHERE = WHERE & " AND 医師名='" & Me.cmbDoctor.Text.Replace("'", "''") & "'"
            End If
        End If

        ' The flag is raised before the connection opens and lowered after it closes, covering the
        ' whole fill and its DoEvents calls.
        blnFilling = True
        If intDBType = 1 Then
            'SQLサーバーへ接続
            intRtn = DB_Open_SQL()
            '検索
            intRtn = Set_Data(SQL & WHERE)
            'SQLサーバークローズ
            intRtn = DB_Close_SQL()
        Else
            'SQLサーバーへ接続
            intRtn = DB_Open_Compact()
            '検索
            intRtn = Set_Data_Compact(SQL & WHERE)
            'SQLサーバークローズ
            intRtn = DB_Close_Compact()
        End If
        blnFilling = False

    End Sub

    ''' <summary>
    ''' Prepares the form: it borrows the icon from frmMain, clears both dates, lists the doctors,
    ''' and builds the grid columns.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intRtn As Integer

        Me.Icon = frmMain.Icon
        Me.txtSDay1.Value = Date.Today
        Me.txtSDay2.Value = Date.Today

        ' Both Values end as Nothing, which cmdSearch reads as no date range chosen.
        Me.txtSDay1.Value = Nothing
        Me.txtSDay2.Value = Nothing

        '医師名称
        Me.cmbDoctor.Items.Clear()
        ' The doctor names are read from index 1 through intDoctorCount. Index 0 is not used, and
        ' a count of 0 leaves the combo empty.
        If intDoctorCount > 0 Then
            For i As Integer = 1 To intDoctorCount
                Me.cmbDoctor.Items.Add(strDoctorName(i))
            Next
        End If

        ' The columns must exist before any search, because the loaders write cells 0 to 52 by
        ' index. The result is not checked here; Set_Grid shows its own error.
        intRtn = Set_Grid()


    End Sub
    ''' <summary>
    ''' Empties the grid, runs strWSQL through Execute_Query in mode 1, and copies each row of
    ''' sqlDataRdr into a new grid row. It returns 0 when it finishes without an exception. On an
    ''' exception it returns whatever was last assigned: 0 if the failure came before the query,
    ''' otherwise Execute_Query's return value.
    ''' </summary>
    Private Function Set_Data(strWSQL As String) As Integer

        Dim recordCnt As Integer = 0
        Dim i As Integer = 0

        Try

            Dim dgv As DataGridView = dgvData

            ' The grid is hidden while it is emptied so it is not repainted after each removal.
            dgv.Visible = False

            'クリア
            If dgv.Rows.Count > 0 Then
                ' VB evaluates the upper bound once, and row 0 is removed each time, so the
                ' indexes stay valid. For example, with 3 rows the loop removes row 0 three times.
                For i = 1 To dgv.Rows.Count
                    dgv.Rows.RemoveAt(0)
                Next
            End If

            dgv.Visible = True
            dgv = Nothing

            Set_Data = Execute_Query(strWSQL, 1)

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' If the query produced no reader, or the reader has no rows, the grid is left empty
            ' and the function still returns 0.
            If sqlDataRdr IsNot Nothing Then
                If sqlDataRdr.HasRows Then

                    ' Starting at -1 and adding 1 before each Rows.Add makes recordCnt the index
                    ' of the row just added, since the grid was emptied first. The first Read
                    ' gives 0, the second gives 1.
                    recordCnt = -1

                    Dim dgvD As DataGridView = dgvData
                    dgvD.Visible = False


                    While sqlDataRdr.Read()

                        recordCnt = recordCnt + 1

                        dgvD.Rows.Add()

                        dgvD.Rows(recordCnt).Cells(0).Value = sqlDataRdr("患者番号").ToString.Trim '患者番号
                        dgvD.Rows(recordCnt).Cells(1).Value = sqlDataRdr("氏名").ToString.Trim '氏名
                        dgvD.Rows(recordCnt).Cells(2).Value = sqlDataRdr("性別").ToString.Trim '性別
                        ' CDate parses the birth date from its text. An empty or unparsable value
                        ' throws, ending the fill at that row. The rows already added stay, and
                        ' the Catch makes the grid visible again.
                        dgvD.Rows(recordCnt).Cells(3).Value = Convert_Date_Wareki(CDate(sqlDataRdr("生年月日").ToString.Trim), 3) '生年月日
                        dgvD.Rows(recordCnt).Cells(4).Value = sqlDataRdr("住所").ToString.Trim '住所
                        ' Removing "0:00:00" and then trimming strips the midnight time part from
                        ' a date's text, leaving only the date. The same treatment is applied to
                        ' every date column below.
                        dgvD.Rows(recordCnt).Cells(5).Value = sqlDataRdr("作成日").ToString.Replace("0:00:00", "").Trim  '作成日
                        dgvD.Rows(recordCnt).Cells(6).Value = sqlDataRdr("診断日").ToString.Replace("0:00:00", "").Trim '診断日
                        dgvD.Rows(recordCnt).Cells(7).Value = sqlDataRdr("医師名").ToString.Trim '医師名
                        dgvD.Rows(recordCnt).Cells(8).Value = sqlDataRdr("傷病名1").ToString.Trim  '傷病名1
                        dgvD.Rows(recordCnt).Cells(9).Value = sqlDataRdr("開始日1").ToString.Replace("0:00:00", "").Trim '開始日1
                        dgvD.Rows(recordCnt).Cells(10).Value = sqlDataRdr("終了日1").ToString.Replace("0:00:00", "").Trim '終了日1
                        dgvD.Rows(recordCnt).Cells(11).Value = sqlDataRdr("見込み1").ToString.Trim '見込み1

                        ' Disease slots 2 to 5 are nested. Each slot is filled only when the
                        ' previous slot's name was non-empty, and the first empty name stops the
                        ' chain. So if 傷病名2 is blank, cells 12 to 27 stay empty even when 傷病名3 has
                        ' a value.
                        If sqlDataRdr("傷病名2").ToString.Trim.Length > 0 Then
                            dgvD.Rows(recordCnt).Cells(12).Value = sqlDataRdr("傷病名2").ToString.Trim '傷病名2
                            dgvD.Rows(recordCnt).Cells(13).Value = sqlDataRdr("開始日2").ToString.Replace("0:00:00", "").Trim '開始日2
                            dgvD.Rows(recordCnt).Cells(14).Value = sqlDataRdr("終了日2").ToString.Replace("0:00:00", "").Trim '終了日2
                            dgvD.Rows(recordCnt).Cells(15).Value = sqlDataRdr("見込み2").ToString.Trim '見込み2

                            If sqlDataRdr("傷病名3").ToString.Trim.Length > 0 Then
                                dgvD.Rows(recordCnt).Cells(16).Value = sqlDataRdr("傷病名3").ToString.Trim  '傷病名3
                                dgvD.Rows(recordCnt).Cells(17).Value = sqlDataRdr("開始日3").ToString.Replace("0:00:00", "").Trim  '開始日3
                                dgvD.Rows(recordCnt).Cells(18).Value = sqlDataRdr("終了日3").ToString.Replace("0:00:00", "").Trim '終了日3
                                dgvD.Rows(recordCnt).Cells(19).Value = sqlDataRdr("見込み3").ToString.Trim '見込み3

                                If sqlDataRdr("傷病名4").ToString.Trim.Length > 0 Then
                                    dgvD.Rows(recordCnt).Cells(20).Value = sqlDataRdr("傷病名4").ToString.Trim  '傷病名4
                                    dgvD.Rows(recordCnt).Cells(21).Value = sqlDataRdr("開始日4").ToString.Replace("0:00:00", "").Trim '開始日4
                                    dgvD.Rows(recordCnt).Cells(22).Value = sqlDataRdr("終了日4").ToString.Replace("0:00:00", "").Trim '終了日4
                                    dgvD.Rows(recordCnt).Cells(23).Value = sqlDataRdr("見込み4").ToString.Trim '見込み4

                                    If sqlDataRdr("傷病名5").ToString.Trim.Length > 0 Then
                                        dgvD.Rows(recordCnt).Cells(24).Value = sqlDataRdr("傷病名5").ToString.Trim  '傷病名5
                                        dgvD.Rows(recordCnt).Cells(25).Value = sqlDataRdr("開始日5").ToString.Replace("0:00:00", "").Trim '開始日5
                                        dgvD.Rows(recordCnt).Cells(26).Value = sqlDataRdr("終了日5").ToString.Replace("0:00:00", "").Trim '終了日5
                                        dgvD.Rows(recordCnt).Cells(27).Value = sqlDataRdr("見込み5").ToString.Trim  '見込み5
                                    End If
                                End If
                            End If
                        End If

                        ' Cells 28 to 50 are filled for every record, whether or not the optional
                        ' disease slots were used.
                        dgvD.Rows(recordCnt).Cells(28).Value = sqlDataRdr("受傷日").ToString.Replace("0:00:00", "").Trim '受傷日
                        dgvD.Rows(recordCnt).Cells(29).Value = sqlDataRdr("症状経過").ToString.Trim  '症状経過
                        dgvD.Rows(recordCnt).Cells(30).Value = sqlDataRdr("検査所見").ToString.Trim '検査所見
                        dgvD.Rows(recordCnt).Cells(31).Value = sqlDataRdr("意識障害").ToString.Trim '意識障害
                        dgvD.Rows(recordCnt).Cells(32).Value = sqlDataRdr("意識障害程度").ToString.Trim  '意識障害程度
                        dgvD.Rows(recordCnt).Cells(33).Value = sqlDataRdr("意識障害期間").ToString.Trim  '意識障害期間
                        dgvD.Rows(recordCnt).Cells(34).Value = sqlDataRdr("既往症の有無").ToString.Trim  '既往症の有無
                        dgvD.Rows(recordCnt).Cells(35).Value = sqlDataRdr("既往症").ToString.Trim '既往症
                        dgvD.Rows(recordCnt).Cells(36).Value = sqlDataRdr("後遺症の有無").ToString.Trim  '後遺症の有無
                        dgvD.Rows(recordCnt).Cells(37).Value = sqlDataRdr("入院開始").ToString.Replace("0:00:00", "").Trim  '入院開始
                        dgvD.Rows(recordCnt).Cells(38).Value = sqlDataRdr("入院終了").ToString.Replace("0:00:00", "").Trim '入院終了
                        dgvD.Rows(recordCnt).Cells(39).Value = sqlDataRdr("入院日数").ToString.Trim '入院日数
                        dgvD.Rows(recordCnt).Cells(40).Value = sqlDataRdr("通院開始").ToString.Replace("0:00:00", "").Trim '通院開始
                        dgvD.Rows(recordCnt).Cells(41).Value = sqlDataRdr("通院終了").ToString.Replace("0:00:00", "").Trim '通院終了
                        dgvD.Rows(recordCnt).Cells(42).Value = sqlDataRdr("通院日数").ToString.Trim '通院日数
                        dgvD.Rows(recordCnt).Cells(43).Value = sqlDataRdr("実日数").ToString.Trim  '実日数
                        dgvD.Rows(recordCnt).Cells(44).Value = sqlDataRdr("ギプス開始").ToString.Replace("0:00:00", "").Trim 'ギプス開始
                        dgvD.Rows(recordCnt).Cells(45).Value = sqlDataRdr("ギプス終了").ToString.Replace("0:00:00", "").Trim  'ギプス終了
                        dgvD.Rows(recordCnt).Cells(46).Value = sqlDataRdr("固定具").ToString.Trim  '固定具
                        dgvD.Rows(recordCnt).Cells(47).Value = sqlDataRdr("付添看護開始").ToString.Replace("0:00:00", "").Trim  '付添看護開始
                        dgvD.Rows(recordCnt).Cells(48).Value = sqlDataRdr("付添看護終了").ToString.Replace("0:00:00", "").Trim  '付添看護終了
                        dgvD.Rows(recordCnt).Cells(49).Value = sqlDataRdr("付添日数").ToString.Trim   '付添日数
                        dgvD.Rows(recordCnt).Cells(50).Value = sqlDataRdr("付添理由").ToString.Trim   '付添理由

                        ' A blank file name is stored as an empty string, never left unset.
                        ' cmdDisp treats length 0 as "no form", and both buttons call ToString on
                        ' this cell.
                        If sqlDataRdr("ファイル名").ToString.Trim.Length > 0 Then
                            dgvD.Rows(recordCnt).Cells(51).Value = sqlDataRdr("ファイル名").ToString.Trim   'ファイル名
                        Else
                            dgvD.Rows(recordCnt).Cells(51).Value = ""
                        End If
                        ' cmdDelete builds its WHERE clause from this ID.
                        dgvD.Rows(recordCnt).Cells(52).Value = sqlDataRdr("ID").ToString.Trim   'ID

                        ' Window messages are processed once per row, so the form keeps responding
                        ' while the hidden grid fills.
                        Application.DoEvents()

                    End While
                    ' The grid is shown again only after the last row, so it is drawn once for the
                    ' whole result.
                    dgvD.Visible = True
                    dgvD = Nothing

                    ' The reader is closed here only after every row has been read.
                    sqlDataRdr.Close()

                End If
            End If

            Set_Data = 0

        Catch ex As Exception
            ' An exception can happen while the grid is hidden mid-fill, so it is made visible
            ' again here.
            dgvData.Visible = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, _
                        "エラー発生", _
                         MessageBoxButtons.OK, _
                          MessageBoxIcon.Warning)
        End Try

        ' This line runs on both the normal and the exception path, so the wait cursor set above
        ' is always reset.
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Function

    ''' <summary>
    ''' Works the same way as Set_Data, but for the Compact path: it runs Execute_Query_Compact in
    ''' mode 1 and reads SqlCeResultSet. Its cell layout must stay identical to Set_Data's, because
    ''' the same grid and the same column indexes serve both.
    ''' </summary>
    Private Function Set_Data_Compact(strWSQL As String) As Integer

        Dim recordCnt As Integer = 0
        Dim i As Integer = 0

        Try

            Dim dgv As DataGridView = dgvData

            dgv.Visible = False

            'クリア
            If dgv.Rows.Count > 0 Then
                ' This loop has the same shape as in Set_Data: the bound is read once and row 0 is
                ' removed Count times.
                For i = 1 To dgv.Rows.Count
                    dgv.Rows.RemoveAt(0)
                Next
            End If

            dgv.Visible = True
            dgv = Nothing

            ' The query result is kept as the return value until it is overwritten with 0 after a
            ' complete read.
            Set_Data_Compact = Execute_Query_Compact(strWSQL, 1)

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' If there is no result set, or it has no rows, the grid is left empty.
            If SqlCeResultSet IsNot Nothing Then
                If SqlCeResultSet.HasRows Then

                    ' As in Set_Data, starting at -1 makes recordCnt equal to the index of the row
                    ' added on each pass.
                    recordCnt = -1

                    Dim dgvD As DataGridView = dgvData
                    dgvD.Visible = False


                    While SqlCeResultSet.Read()

                        recordCnt = recordCnt + 1

                        dgvD.Rows.Add()

                        dgvD.Rows(recordCnt).Cells(0).Value = SqlCeResultSet("患者番号").ToString.Trim '患者番号
                        dgvD.Rows(recordCnt).Cells(1).Value = SqlCeResultSet("氏名").ToString.Trim '氏名
                        dgvD.Rows(recordCnt).Cells(2).Value = SqlCeResultSet("性別").ToString.Trim '性別
                        ' A birth date that CDate cannot parse throws here and ends the fill at
                        ' this row. The rows already added stay.
                        dgvD.Rows(recordCnt).Cells(3).Value = Convert_Date_Wareki(CDate(SqlCeResultSet("生年月日").ToString.Trim), 3) '生年月日
                        dgvD.Rows(recordCnt).Cells(4).Value = SqlCeResultSet("住所").ToString.Trim '住所
                        dgvD.Rows(recordCnt).Cells(5).Value = SqlCeResultSet("作成日").ToString.Replace("0:00:00", "").Trim  '作成日
                        dgvD.Rows(recordCnt).Cells(6).Value = SqlCeResultSet("診断日").ToString.Replace("0:00:00", "").Trim '診断日
                        dgvD.Rows(recordCnt).Cells(7).Value = SqlCeResultSet("医師名").ToString.Trim '医師名
                        dgvD.Rows(recordCnt).Cells(8).Value = SqlCeResultSet("傷病名1").ToString.Trim  '傷病名1
                        dgvD.Rows(recordCnt).Cells(9).Value = SqlCeResultSet("開始日1").ToString.Replace("0:00:00", "").Trim '開始日1
                        dgvD.Rows(recordCnt).Cells(10).Value = SqlCeResultSet("終了日1").ToString.Replace("0:00:00", "").Trim '終了日1
                        dgvD.Rows(recordCnt).Cells(11).Value = SqlCeResultSet("見込み1").ToString.Trim '見込み1

                        ' Disease slots 2 to 5 are filled only while each earlier slot's name is
                        ' non-empty, as in Set_Data.
                        If SqlCeResultSet("傷病名2").ToString.Trim.Length > 0 Then
                            dgvD.Rows(recordCnt).Cells(12).Value = SqlCeResultSet("傷病名2").ToString.Trim '傷病名2
                            dgvD.Rows(recordCnt).Cells(13).Value = SqlCeResultSet("開始日2").ToString.Replace("0:00:00", "").Trim '開始日2
                            dgvD.Rows(recordCnt).Cells(14).Value = SqlCeResultSet("終了日2").ToString.Replace("0:00:00", "").Trim '終了日2
                            dgvD.Rows(recordCnt).Cells(15).Value = SqlCeResultSet("見込み2").ToString.Trim '見込み2

                            If SqlCeResultSet("傷病名3").ToString.Trim.Length > 0 Then
                                dgvD.Rows(recordCnt).Cells(16).Value = SqlCeResultSet("傷病名3").ToString.Trim  '傷病名3
                                dgvD.Rows(recordCnt).Cells(17).Value = SqlCeResultSet("開始日3").ToString.Replace("0:00:00", "").Trim  '開始日3
                                dgvD.Rows(recordCnt).Cells(18).Value = SqlCeResultSet("終了日3").ToString.Replace("0:00:00", "").Trim '終了日3
                                dgvD.Rows(recordCnt).Cells(19).Value = SqlCeResultSet("見込み3").ToString.Trim '見込み3

                                If SqlCeResultSet("傷病名4").ToString.Trim.Length > 0 Then
                                    dgvD.Rows(recordCnt).Cells(20).Value = SqlCeResultSet("傷病名4").ToString.Trim  '傷病名4
                                    dgvD.Rows(recordCnt).Cells(21).Value = SqlCeResultSet("開始日4").ToString.Replace("0:00:00", "").Trim '開始日4
                                    dgvD.Rows(recordCnt).Cells(22).Value = SqlCeResultSet("終了日4").ToString.Replace("0:00:00", "").Trim '終了日4
                                    dgvD.Rows(recordCnt).Cells(23).Value = SqlCeResultSet("見込み4").ToString.Trim '見込み4

                                    If SqlCeResultSet("傷病名5").ToString.Trim.Length > 0 Then
                                        dgvD.Rows(recordCnt).Cells(24).Value = SqlCeResultSet("傷病名5").ToString.Trim  '傷病名5
                                        dgvD.Rows(recordCnt).Cells(25).Value = SqlCeResultSet("開始日5").ToString.Replace("0:00:00", "").Trim '開始日5
                                        dgvD.Rows(recordCnt).Cells(26).Value = SqlCeResultSet("終了日5").ToString.Replace("0:00:00", "").Trim '終了日5
                                        dgvD.Rows(recordCnt).Cells(27).Value = SqlCeResultSet("見込み5").ToString.Trim  '見込み5
                                    End If
                                End If
                            End If
                        End If

                        dgvD.Rows(recordCnt).Cells(28).Value = SqlCeResultSet("受傷日").ToString.Replace("0:00:00", "").Trim '受傷日
                        dgvD.Rows(recordCnt).Cells(29).Value = SqlCeResultSet("症状経過").ToString.Trim  '症状経過
                        dgvD.Rows(recordCnt).Cells(30).Value = SqlCeResultSet("検査所見").ToString.Trim '検査所見
                        dgvD.Rows(recordCnt).Cells(31).Value = SqlCeResultSet("意識障害").ToString.Trim '意識障害
                        dgvD.Rows(recordCnt).Cells(32).Value = SqlCeResultSet("意識障害程度").ToString.Trim  '意識障害程度
                        dgvD.Rows(recordCnt).Cells(33).Value = SqlCeResultSet("意識障害期間").ToString.Trim  '意識障害期間
                        dgvD.Rows(recordCnt).Cells(34).Value = SqlCeResultSet("既往症の有無").ToString.Trim  '既往症の有無
                        dgvD.Rows(recordCnt).Cells(35).Value = SqlCeResultSet("既往症").ToString.Trim '既往症
                        dgvD.Rows(recordCnt).Cells(36).Value = SqlCeResultSet("後遺症の有無").ToString.Trim  '後遺症の有無
                        dgvD.Rows(recordCnt).Cells(37).Value = SqlCeResultSet("入院開始").ToString.Replace("0:00:00", "").Trim  '入院開始
                        dgvD.Rows(recordCnt).Cells(38).Value = SqlCeResultSet("入院終了").ToString.Replace("0:00:00", "").Trim '入院終了
                        dgvD.Rows(recordCnt).Cells(39).Value = SqlCeResultSet("入院日数").ToString.Trim '入院日数
                        dgvD.Rows(recordCnt).Cells(40).Value = SqlCeResultSet("通院開始").ToString.Replace("0:00:00", "").Trim '通院開始
                        dgvD.Rows(recordCnt).Cells(41).Value = SqlCeResultSet("通院終了").ToString.Replace("0:00:00", "").Trim '通院終了
                        dgvD.Rows(recordCnt).Cells(42).Value = SqlCeResultSet("通院日数").ToString.Trim '通院日数
                        dgvD.Rows(recordCnt).Cells(43).Value = SqlCeResultSet("実日数").ToString.Trim  '実日数
                        dgvD.Rows(recordCnt).Cells(44).Value = SqlCeResultSet("ギプス開始").ToString.Replace("0:00:00", "").Trim 'ギプス開始
                        dgvD.Rows(recordCnt).Cells(45).Value = SqlCeResultSet("ギプス終了").ToString.Replace("0:00:00", "").Trim  'ギプス終了
                        dgvD.Rows(recordCnt).Cells(46).Value = SqlCeResultSet("固定具").ToString.Trim  '固定具
                        dgvD.Rows(recordCnt).Cells(47).Value = SqlCeResultSet("付添看護開始").ToString.Replace("0:00:00", "").Trim  '付添看護開始
                        dgvD.Rows(recordCnt).Cells(48).Value = SqlCeResultSet("付添看護終了").ToString.Replace("0:00:00", "").Trim  '付添看護終了
                        dgvD.Rows(recordCnt).Cells(49).Value = SqlCeResultSet("付添日数").ToString.Trim   '付添日数
                        dgvD.Rows(recordCnt).Cells(50).Value = SqlCeResultSet("付添理由").ToString.Trim   '付添理由

                        ' A blank file name becomes an empty string, which the display and delete
                        ' buttons rely on.
                        If SqlCeResultSet("ファイル名").ToString.Trim.Length > 0 Then
                            dgvD.Rows(recordCnt).Cells(51).Value = SqlCeResultSet("ファイル名").ToString.Trim   'ファイル名
                        Else
                            dgvD.Rows(recordCnt).Cells(51).Value = ""
                        End If
                        dgvD.Rows(recordCnt).Cells(52).Value = SqlCeResultSet("ID").ToString.Trim   'ID

                        ' This gives the same once-per-row message processing as in Set_Data.
                        Application.DoEvents()

                    End While
                    dgvD.Visible = True
                    dgvD = Nothing

                    ' The result set is closed only after every row has been read.
                    SqlCeResultSet.Close()

                End If
            End If

            ' Reaching this line means every row was read, so 0 replaces the query's return value.
            Set_Data_Compact = 0

        Catch ex As Exception
            ' This restores the grid's visibility if the exception happened while it was hidden.
            dgvData.Visible = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, _
                        "エラー発生", _
                         MessageBoxButtons.OK, _
                          MessageBoxIcon.Warning)
        End Try

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Function

    ''' <summary>
    ''' Adds the 53 grid columns, indexes 0 to 52, and sets their headers, widths and alignment. It
    ''' returns 0, or -1 after showing the error. Columns.Add appends at the end, so the indexes
    ''' below assume the grid starts with no columns.
    ''' </summary>
    Private Function Set_Grid() As Integer

        Set_Grid = 0

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try

            Dim dgv As DataGridView = dgvData

            dgv.Visible = False

            ' Row headers are centered; cell alignment is set per column below.
            dgv.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Each column is added, then addressed by its index. HeaderText is what the user sees,
            ' and in several columns it differs from the text given to Add.
            dgv.Columns.Add("column1", "患者番号")
            dgv.Columns(0).HeaderText = "患者番号"
            dgv.Columns(0).Width = 90
            dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv.Columns.Add("column2", "氏名")
            dgv.Columns(1).HeaderText = "氏名"
            dgv.Columns(1).Width = 160

            dgv.Columns.Add("column3", "性別")
            ' The header is shortened to a single character to fit the 30-pixel width.
            dgv.Columns(2).HeaderText = "性"
            dgv.Columns(2).Width = 30

            dgv.Columns.Add("column4", "生年月日")
            dgv.Columns(3).HeaderText = "生年月日"
            dgv.Columns(3).Width = 85
            dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv.Columns.Add("column5", "住所")
            dgv.Columns(4).HeaderText = "住所"
            dgv.Columns(4).Width = 160
            dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv.Columns.Add("column6", "作成日")
            dgv.Columns(5).HeaderText = "作成日"
            dgv.Columns(5).Width = 90
            dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv.Columns.Add("column7", "診断日")
            dgv.Columns(6).HeaderText = "診断日"
            dgv.Columns(6).Width = 90
            dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgv.Columns.Add("column8", "医師")
            dgv.Columns(7).HeaderText = "医師"
            dgv.Columns(7).Width = 120

            dgv.Columns.Add("column9", "傷病名1")
            dgv.Columns(8).HeaderText = "傷病名1"
            dgv.Columns(8).Width = 160

            dgv.Columns.Add("column10", "開始日1")
            dgv.Columns(9).HeaderText = "開始日1"
            dgv.Columns(9).Width = 90

            dgv.Columns.Add("column11", "終了日1")
            dgv.Columns(10).HeaderText = "終了日1"
            dgv.Columns(10).Width = 90

            dgv.Columns.Add("column12", "見込み1")
            dgv.Columns(11).HeaderText = "見込み1"
            dgv.Columns(11).Width = 90

            dgv.Columns.Add("column13", "傷病名2")
            dgv.Columns(12).HeaderText = "傷病名2"
            dgv.Columns(12).Width = 160

            dgv.Columns.Add("column14", "開始日2")
            dgv.Columns(13).HeaderText = "開始日2"
            dgv.Columns(13).Width = 90

            dgv.Columns.Add("column15", "終了日2")
            dgv.Columns(14).HeaderText = "終了日2"
            dgv.Columns(14).Width = 90

            dgv.Columns.Add("column16", "見込み2")
            dgv.Columns(15).HeaderText = "見込み2"
            dgv.Columns(15).Width = 90

            dgv.Columns.Add("column17", "傷病名3")
            dgv.Columns(16).HeaderText = "傷病名3"
            dgv.Columns(16).Width = 160

            dgv.Columns.Add("column18", "開始日3")
            dgv.Columns(17).HeaderText = "開始日3"
            dgv.Columns(17).Width = 90

            dgv.Columns.Add("column19", "終了日3")
            dgv.Columns(18).HeaderText = "終了日3"
            dgv.Columns(18).Width = 90

            dgv.Columns.Add("column20", "見込み3")
            dgv.Columns(19).HeaderText = "見込み3"
            dgv.Columns(19).Width = 90

            dgv.Columns.Add("column21", "傷病名4")
            dgv.Columns(20).HeaderText = "傷病名4"
            dgv.Columns(20).Width = 160

            dgv.Columns.Add("column22", "開始日4")
            dgv.Columns(21).HeaderText = "開始日4"
            dgv.Columns(21).Width = 90

            dgv.Columns.Add("column23", "終了日4")
            dgv.Columns(22).HeaderText = "終了日4"
            dgv.Columns(22).Width = 90

            dgv.Columns.Add("column24", "見込み4")
            dgv.Columns(23).HeaderText = "見込み4"
            dgv.Columns(23).Width = 90

            dgv.Columns.Add("column25", "傷病名5")
            dgv.Columns(24).HeaderText = "傷病名5"
            dgv.Columns(24).Width = 160

            dgv.Columns.Add("column26", "開始日5")
            dgv.Columns(25).HeaderText = "開始日5"
            dgv.Columns(25).Width = 90

            dgv.Columns.Add("column27", "終了日5")
            dgv.Columns(26).HeaderText = "終了日5"
            dgv.Columns(26).Width = 90

            dgv.Columns.Add("column28", "見込み5")
            dgv.Columns(27).HeaderText = "見込み5"
            dgv.Columns(27).Width = 90

            dgv.Columns.Add("column29", "受傷日")
            dgv.Columns(28).HeaderText = "受傷日"
            dgv.Columns(28).Width = 90

            dgv.Columns.Add("column30", "症状経過")
            dgv.Columns(29).HeaderText = "症状経過"
            dgv.Columns(29).Width = 200

            dgv.Columns.Add("column31", "検査所見")
            dgv.Columns(30).HeaderText = "検査所見"
            dgv.Columns(30).Width = 200

            dgv.Columns.Add("column32", "意識障害")
            dgv.Columns(31).HeaderText = "意識障害"
            dgv.Columns(31).Width = 80

            dgv.Columns.Add("column33", "意識障害程度")
            dgv.Columns(32).HeaderText = "意識障害程度"
            dgv.Columns(32).Width = 120

            dgv.Columns.Add("column34", "意識障害期間")
            dgv.Columns(33).HeaderText = "意識障害期間"
            dgv.Columns(33).Width = 120

            dgv.Columns.Add("column35", "既往症有")
            dgv.Columns(34).HeaderText = "既往症有"
            dgv.Columns(34).Width = 80

            dgv.Columns.Add("column36", "既往症")
            dgv.Columns(35).HeaderText = "既往症"
            dgv.Columns(35).Width = 120

            dgv.Columns.Add("column37", "後遺症")
            dgv.Columns(36).HeaderText = "後遺症"
            dgv.Columns(36).Width = 80

            dgv.Columns.Add("column38", "入院開始")
            dgv.Columns(37).HeaderText = "入院開始"
            dgv.Columns(37).Width = 90

            dgv.Columns.Add("column39", "入院終了")
            dgv.Columns(38).HeaderText = "入院終了"
            dgv.Columns(38).Width = 90

            dgv.Columns.Add("column40", "日数")
            ' Columns 39, 42 and 49 all show the header 日数, so it is their position after the
            ' matching start and end columns that tells them apart.
            dgv.Columns(39).HeaderText = "日数"
            dgv.Columns(39).Width = 50

            dgv.Columns.Add("column41", "通院開始")
            dgv.Columns(40).HeaderText = "通院開始"
            dgv.Columns(40).Width = 90

            dgv.Columns.Add("column42", "通院終了")
            dgv.Columns(41).HeaderText = "通院終了"
            dgv.Columns(41).Width = 90

            dgv.Columns.Add("column43", "通院日数")
            dgv.Columns(42).HeaderText = "日数"
            dgv.Columns(42).Width = 50

            dgv.Columns.Add("column44", "実日数")
            dgv.Columns(43).HeaderText = "実日数"
            dgv.Columns(43).Width = 50

            dgv.Columns.Add("column45", "ｷﾞﾌﾟｽ開始")
            dgv.Columns(44).HeaderText = "ｷﾞﾌﾟｽ開始"
            dgv.Columns(44).Width = 90

            dgv.Columns.Add("column46", "ｷﾞﾌﾟｽ終了")
            dgv.Columns(45).HeaderText = "ｷﾞﾌﾟｽ終了"
            dgv.Columns(45).Width = 90

            dgv.Columns.Add("column47", "固定具")
            dgv.Columns(46).HeaderText = "固定具"
            dgv.Columns(46).Width = 150

            dgv.Columns.Add("column48", "付添開始")
            dgv.Columns(47).HeaderText = "付添開始"
            dgv.Columns(47).Width = 90

            dgv.Columns.Add("column49", "付添終了")
            dgv.Columns(48).HeaderText = "付添終了"
            dgv.Columns(48).Width = 90

            dgv.Columns.Add("column50", "付添日数")
            dgv.Columns(49).HeaderText = "日数"
            dgv.Columns(49).Width = 50

            dgv.Columns.Add("column51", "付添理由")
            dgv.Columns(50).HeaderText = "付添理由"
            dgv.Columns(50).Width = 100

            dgv.Columns.Add("column52", "ファイル名")
            dgv.Columns(51).HeaderText = "ファイル名"
            dgv.Columns(51).Width = 200

            dgv.Columns.Add("column53", "ID")
            dgv.Columns(52).HeaderText = "ID"
            dgv.Columns(52).Width = 60

            ' Freezing column 1 also freezes column 0, which is to its left, so the patient number
            ' and name stay in view while the user scrolls sideways. The 1-pixel divider marks the
            ' frozen edge.
            dgv.Columns(1).Frozen = True
            dgv.Columns(1).DividerWidth = 1

            dgv = Nothing

            Dim col As DataGridViewColumn
            ' Header clicks do not sort, so rows stay in the order the query returned them.
            For Each col In dgvData.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next col

            ' Clicking any cell highlights its whole row, which matches the way the delete and
            ' display handlers find their row from CurrentCellAddress.Y.
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            dgvData.Visible = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                            "エラー発生", _
                             MessageBoxButtons.OK, _
                              MessageBoxIcon.Warning)
            ' A failure can leave the grid hidden and only partly built; -1 reports that to the
            ' caller.
            Set_Grid = -1
        End Try

    End Function

End Class
