' A pick-from-history dialog that copies earlier text for one field into the control held in the
' shared objNowSansyo. On load, Set_Word turns the shared intNowSansyoNumber into a column name.
' That column is then read from 診断書データ twice. The current patient's two newest values go into
' lbKako and lbKako2, and every other patient's values fill the single-column grid. intDBType
' selects the SqlClient or SqlServerCe path, each run as open, two reads, close. The user either
' ticks a label and presses cmdTenki1, or picks a grid row and presses cmdTenki2.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Public Class frmSansyoInput
    ''' <summary>
    ''' Set to 1 or 2 by the check box handlers and the load step, and to 0 when a box is cleared.
    ''' </summary>
    Private intWCheck As Integer = 0 'チェック番号保存用


    ''' <summary>
    ''' chkKako1 and chkKako2 behave as a pair: checking one unchecks the other, which also runs
    ''' that box's own handler, so at most one stays checked.
    ''' </summary>
    Private Sub chkKako1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKako1.CheckedChanged
        If chkKako1.Checked Then
            intWCheck = 1
            chkKako2.Checked = False
        Else
            intWCheck = 0
        End If
    End Sub

    Private Sub chkKako2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKako2.CheckedChanged
        If chkKako2.Checked Then
            intWCheck = 2
            chkKako1.Checked = False
        Else
            intWCheck = 0
        End If
    End Sub

    ''' <summary>
    ''' Leaves objNowSansyo unchanged and empties the shared strNowSansyoWord before closing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '閉じる
        strNowSansyoWord = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only one box can be checked, so exactly one branch copies text. A box whose label is empty
    ''' is rejected: for example, with one earlier record for this patient, lbKako2 stays empty and
    ''' choosing chkKako2 shows the second warning while the form stays open.
    ''' </summary>
    Private Sub cmdTenki1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTenki1.Click
        If chkKako1.Checked = False AndAlso chkKako2.Checked = False Then
            MessageBox.Show("チェックを付けて選択して下さい。", "選択漏れ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf (chkKako1.Checked AndAlso lbKako.Text.Length = 0) OrElse _
               (chkKako2.Checked AndAlso lbKako2.Text.Length = 0) Then
            MessageBox.Show("選択分には、データがありません", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If chkKako1.Checked = True Then
                objNowSansyo.Text = lbKako.Text
            ElseIf chkKako2.Checked = True Then
                objNowSansyo.Text = lbKako2.Text
            End If
            Me.Close()
        End If
    End Sub

    Private Sub cmdTenki2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTenki2.Click
        Dim lngGRow As Integer
        ' The row count is converted to Boolean, so any nonzero count passes and an empty grid
        ' makes the button do nothing.
        If dgvData.Rows.Count Then
            ' CurrentCellAddress.Y is the current row index, and full-row selection makes any
            ' clicked cell pick its row; column 0 is the grid's only column.
            lngGRow = dgvData.CurrentCellAddress.Y
            objNowSansyo.Text = dgvData.Rows(lngGRow).Cells(0).Value.ToString
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: Set_Grid must create column 0 before Set_Data2 writes into it, and
    ''' Set_Word must fill strNowSansyoWord2 before the title uses it.
    ''' </summary>
    Private Sub frmSansyoInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intRtn As Integer
        Dim strWWord As String
        Me.Icon = frmMain.Icon
        'データの初期表示
        Me.lbKako.Text = ""
        Me.lbKako2.Text = ""

        intRtn = Set_Grid()     'グリッド初期設定
        strWWord = Set_Word()
        Me.Text = Me.Text & " - " & strNowSansyoWord2

        ' A value of 1 uses the SqlClient path; any other value uses the compact database path.
        If intDBType = 1 Then
            ''データベース接続
            intRtn = DB_Open_SQL()
            intRtn = Set_Data(strWWord)
            intRtn = Set_Data2(strWWord)
            intRtn = DB_Close_SQL()
        Else
            ''データベース接続
            intRtn = DB_Open_Compact()
            intRtn = Set_Data_Compact(strWWord)
            intRtn = Set_Data_Compact2(strWWord)
            intRtn = DB_Close_Compact()
        End If

        ' Pre-ticks the newest own value so cmdTenki1 works at once when the patient has at least
        ' one earlier record.
        If Me.lbKako.Text.Length > 0 Then
            chkKako1.Checked = True
            intWCheck = 1
        End If
    End Sub

    Private Function Set_Data(ByVal strWWord As String) As Integer
        Dim strQuery As String
        Dim intLoop As Integer
        Dim intRtn As Integer
        ' Aliasing the chosen column as データ lets every reader use one field name. Doubling single
        ' quotes keeps the patient code inside its literal, and descending 作成日 puts the newest
        ' record first.
        strQuery = "SELECT " & strWWord & " AS データ" & " FROM 診断書データ" _
                    & " WHERE 患者番号='" & Replace(strNowKanjyaCode, "'", "''") & "'" _
                    & " ORDER BY 作成日 DESC"
        intLoop = 0
        Try
            intRtn = Execute_Query(strQuery, 1)
            'ロード
            Cursor.Current = Cursors.WaitCursor
            'sqlDataRdrはExecute の中で設定されている
            If Not sqlDataRdr Is Nothing AndAlso sqlDataRdr.HasRows Then
                Do While sqlDataRdr.Read
                    intLoop = intLoop + 1
                    ' The counter advances before the test, so the third row ends the loop with
                    ' intLoop at 3. For example, five rows return 3, one row returns 1 and no rows
                    ' return 0.
                    If intLoop > 2 Then Exit Do
                    If intLoop = 1 Then
                        Me.lbKako.Text = sqlDataRdr("データ").ToString.Trim
                    Else
                        Me.lbKako2.Text = sqlDataRdr("データ").ToString.Trim
                    End If
                    ' DoEvents lets the form repaint while rows are read.
                    System.Windows.Forms.Application.DoEvents()
                Loop
                ' The reader is closed only on the branch where it had rows.
                sqlDataRdr.Close()
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Cursor.Current = Cursors.Default
        Return intLoop
    End Function
    ''' <summary>
    ''' Same column as Set_Data, but with 患者番号&lt;&gt; it collects every other patient's values,
    ''' newest first, into the grid.
    ''' </summary>
    Private Function Set_Data2(ByVal strWWord As String) As Integer
        Dim strQuery As String
        Dim intLoop As Integer
        Dim intRtn As Integer
        Dim intRow As Integer
        Dim intCnt As Integer
        strQuery = "SELECT " & strWWord & " AS データ" & " FROM 診断書データ" _
                    & " WHERE 患者番号<>'" & Replace(strNowKanjyaCode, "'", "''") & "'" _
                    & " ORDER BY 作成日 DESC"
        intLoop = 0
        Try

            'グリッドをクリアする
            With Me.dgvData
                .Visible = False
                If .Rows.Count > 0 Then
                    ' The For bound is evaluated once, so removing index 0 that many times empties
                    ' the grid; hiding it first avoids redrawing after each removal.
                    For intCnt = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With


            intRtn = Execute_Query(strQuery, 1)
            'ロード
            Cursor.Current = Cursors.WaitCursor
            'sqlDataRdrはExecute の中で設定されている
            If Not sqlDataRdr Is Nothing AndAlso sqlDataRdr.HasRows Then
                ' intRow starts at -1 so the first Add is filled at index 0. This holds because
                ' the grid was just emptied, so each new row's index equals intRow.
                intRow = -1
                Me.dgvData.Visible = False
                Do While sqlDataRdr.Read
                    intRow = intRow + 1
                    Me.dgvData.Rows.Add()
                    Me.dgvData.Rows(intRow).Cells(0).Value = sqlDataRdr("データ").ToString.Trim

                    System.Windows.Forms.Application.DoEvents()
                Loop
                sqlDataRdr.Close()
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' The grid is shown again on every exit, including after an error or when no rows came
        ' back.
        Me.dgvData.Visible = True
        Cursor.Current = Cursors.Default
        Return intLoop
    End Function
    ''' <summary>
    ''' Mirrors Set_Data for the compact database, reading the shared SqlCeResultSet filled by
    ''' Execute_Query_Compact.
    ''' </summary>
    Private Function Set_Data_Compact(ByVal strWWord As String) As Integer
        Dim strQuery As String
        Dim intLoop As Integer
        Dim intRtn As Integer
        strQuery = "SELECT " & strWWord & " AS データ" & " FROM 診断書データ" _
                    & " WHERE 患者番号='" & Replace(strNowKanjyaCode, "'", "''") & "'" _
                    & " ORDER BY 作成日 DESC"
        intLoop = 0
        Try
            'ロード
            Cursor.Current = Cursors.WaitCursor
            intRtn = Execute_Query_Compact(strQuery, 1)
            If Not SqlCeResultSet Is Nothing AndAlso SqlCeResultSet.HasRows Then
                Do While SqlCeResultSet.Read
                    intLoop = intLoop + 1
                    ' As in Set_Data, only the first two rows are used, and more than two rows
                    ' make the return value 3.
                    If intLoop > 2 Then Exit Do
                    If intLoop = 1 Then
                        Me.lbKako.Text = SqlCeResultSet("データ").ToString.Trim
                    Else
                        Me.lbKako2.Text = SqlCeResultSet("データ").ToString.Trim
                    End If
                    System.Windows.Forms.Application.DoEvents()
                Loop
                ' Closed only when the result set had rows.
                SqlCeResultSet.Close()
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Cursor.Current = Cursors.Default
        Return intLoop

    End Function
    ''' <summary>
    ''' Mirrors Set_Data2 for the compact database: it clears the grid, then appends one row per
    ''' other-patient value.
    ''' </summary>
    Private Function Set_Data_Compact2(ByVal strWWord As String) As Integer
        Dim strQuery As String
        Dim intLoop As Integer
        Dim intRtn As Integer
        Dim intRow As Integer
        Dim intCnt As Integer
        strQuery = "SELECT " & strWWord & " AS データ" & " FROM 診断書データ" _
                       & " WHERE 患者番号<>'" & Replace(strNowKanjyaCode, "'", "''") & "'" _
                       & " ORDER BY 作成日 DESC"
        intLoop = 0
        Try

            'グリッドをクリアする
            With Me.dgvData
                .Visible = False
                If .Rows.Count > 0 Then
                    ' Removing index 0 once per starting row empties the grid, since the count is
                    ' read only when the loop starts.
                    For intCnt = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With


            intRtn = Execute_Query_Compact(strQuery, 1)
            'ロード
            Cursor.Current = Cursors.WaitCursor
            If Not SqlCeResultSet Is Nothing AndAlso SqlCeResultSet.HasRows Then
                ' Row indexes line up with intRow only because the grid was emptied just before.
                intRow = -1
                Me.dgvData.Visible = False
                Do While SqlCeResultSet.Read
                    intRow = intRow + 1
                    Me.dgvData.Rows.Add()
                    Me.dgvData.Rows(intRow).Cells(0).Value = SqlCeResultSet("データ").ToString.Trim

                    System.Windows.Forms.Application.DoEvents()
                Loop
                SqlCeResultSet.Close()
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' Shown again even after a failed or empty read.
        Me.dgvData.Visible = True
        Cursor.Current = Cursors.Default
        Return intLoop
    End Function


    ''' <summary>
    ''' Builds the grid's one column, 内容. Returns 0 on success or -1 after showing the exception
    ''' message.
    ''' </summary>
    Private Function Set_Grid() As Integer
        Dim intLoop As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            'グリッドのセットアップ作業
            With dgvData
                'header Alignmentを中央揃えに
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '列設定
                .Columns.Add("column1", "内容")
                .Columns(0).HeaderText = "内容"
                .Columns(0).Width = 620
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                For Each column As DataGridViewColumn In dgvData.Columns
                    ' Turning sorting off keeps rows in the query's newest-first order.
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                ' Full-row selection lets cmdTenki2 take the current row wherever the user
                ' clicked.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
            intLoop = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            intLoop = -1
        End Try
        Cursor.Current = Cursors.Default
        Return intLoop
    End Function
    ''' <summary>
    ''' Maps intNowSansyoNumber 1 to 7 to a column name for the queries and a caption for the title.
    ''' The two can differ: 3 gives column 意識障害程度 with caption 意識障害の程度. Any other number leaves both
    ''' empty, so the queries get no column name.
    ''' </summary>
    Private Function Set_Word() As String
        Dim strWWord As String = ""
        ' Cleared first so a caption from an earlier opening never carries over.
        strNowSansyoWord2 = ""
        If intNowSansyoNumber = 1 Then          '症状経過
            strWWord = "症状経過"
            strNowSansyoWord2 = "症状経過"
        ElseIf intNowSansyoNumber = 2 Then      '検査所見
            strWWord = "検査所見"
            strNowSansyoWord2 = "検査所見"
        ElseIf intNowSansyoNumber = 3 Then      '意識障害の程度
            strWWord = "意識障害程度"
            strNowSansyoWord2 = "意識障害の程度"
        ElseIf intNowSansyoNumber = 4 Then      '意識障害の継続期間
            strWWord = "意識障害期間"
            strNowSansyoWord2 = "意識障害の継続期間"
        ElseIf intNowSansyoNumber = 5 Then      '既往症
            strWWord = "既往症"
            strNowSansyoWord2 = "既往症"
        ElseIf intNowSansyoNumber = 6 Then      '固定具（骨折)
            strWWord = "固定具"
            strNowSansyoWord2 = "ギプス固定具"
        ElseIf intNowSansyoNumber = 7 Then      '付添の理由（骨折)
            strWWord = "付添理由"
            strNowSansyoWord2 = "付添の理由"
        End If
        Return strWWord
    End Function

End Class
