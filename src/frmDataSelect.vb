''' <summary>
''' Lets the user pick one saved 診断書データ record for the patient code on frmMain and leaves a query
''' for that record in the shared strSearchSQL. On load, Set_Grid builds seven fixed columns, then
''' the grid is filled for that patient through either the server path (intDBType = 1) or the
''' compact path, each opening, filling and closing its own connection. OK builds a query from the
''' patient code and the first cell (作成日) of the current row; Cancel empties strSearchSQL; both
''' close the form.
''' </summary>
Public Class frmDataSelect

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Emptying strSearchSQL means a cancelled dialog leaves no query behind, even if an
        ' earlier one was set.
        strSearchSQL = ""
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim sSQL As String = ""
        Dim sWhere As String = ""
        Dim sCreateDay As String = ""
        Dim sKey As Integer

        ' With an empty grid OK does nothing: the form stays open and strSearchSQL keeps its
        ' previous value.
        If dgvData.Rows.Count = 0 Then
            Exit Sub
        End If
        ' CurrentCellAddress.Y is the row index of the current cell; with FullRowSelect set in
        ' Set_Grid, that is the highlighted row.
        sKey = dgvData.CurrentCellAddress.Y
        
        '選択している行の作成日を求める
        sCreateDay = dgvData.Rows(sKey).Cells(0).Value.ToString
        sSQL = "SELECT * FROM 診断書データ"
        ' Single quotes are doubled so that a value such as O'Neil becomes O''Neil inside the SQL
        ' literal. 作成日 is matched against the text shown in column 0, not against a date value.
        sWhere = " WHERE 患者番号='" & lbCode.Text.Replace("'", "''") & "' AND 作成日='" & sCreateDay.Replace("'", "''") & "'"
        strSearchSQL = sSQL & sWhere
        Me.Close()

    End Sub

    Private Sub frmDataSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ret As Integer
        Dim sSQL As String
        Dim sWhere As String

        Me.Icon = frmMain.Icon

        ' Set_Grid must run before the data load, because rows are filled by column index 0–6. Its
        ' return value is not checked.
        ret = Set_Grid()

        lbCode.Text = ""
        lbCode.Text = frmMain.txtCode.Text
        sSQL = "SELECT * FROM 診断書データ"
        sWhere = " WHERE 患者番号='" & lbCode.Text.Replace("'", "''") & "'"


        ' An intDBType of 1 selects the server path; any other value uses the compact path.
        If intDBType = 1 Then
            ret = DB_Open_SQL()
            ret = Set_Data(sSQL & sWhere)
            ret = DB_Close_SQL()
        Else
            ret = DB_Open_Compact()
            ret = Set_Data_Compact(sSQL & sWhere)
            ret = DB_Close_Compact()
        End If
    End Sub

    ''' <summary>
    ''' Empties the grid, runs the query through Execute_Query and reads the shared sqlDataRdr,
    ''' copying seven fields from each record into a new row. It returns 0 on success. After an
    ''' exception it shows the message and returns whatever was last assigned: Execute_Query's
    ''' result if the query had already run, otherwise 0.
    ''' </summary>
    Private Function Set_Data(ByVal strWSQL As String) As Integer
        Dim sRow As Integer = 0
        Dim i As Integer = 0

        Try
            'データグリッドをクリアする
            With dgvData
                .Visible = False
                If .Rows.Count > 0 Then
                    ' The loop bound is read once, so removing index 0 that many times empties the
                    ' grid. For example, with 3 rows it removes row 0 three times.
                    For i = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With

            'データリーダーオープン
            Set_Data = Execute_Query(strWSQL, 1)
            Cursor.Current = Cursors.WaitCursor

            If sqlDataRdr IsNot Nothing AndAlso sqlDataRdr.HasRows Then
                ' sRow starts at -1 so the first Rows.Add lands at index 0. Each later row then
                ' goes to sRow + 1.
                sRow = -1

                With dgvData
                    .Visible = False

                    While (sqlDataRdr.Read())
                        sRow = sRow + 1
                        .Rows.Add()
                        ' A value ending in " 0:00:00" loses that time part and shows only the
                        ' date. Values with any other time keep it.
                        .Rows(sRow).Cells(0).Value = sqlDataRdr.Item("作成日").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(1).Value = sqlDataRdr.Item("診断日").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(2).Value = sqlDataRdr.Item("医師名").ToString().Trim()
                        .Rows(sRow).Cells(3).Value = sqlDataRdr.Item("傷病名1").ToString().Trim()
                        .Rows(sRow).Cells(4).Value = sqlDataRdr.Item("開始日1").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(5).Value = sqlDataRdr.Item("終了日1").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(6).Value = sqlDataRdr.Item("見込み1").ToString().Trim()

                        ' DoEvents lets the window repaint and respond while many records are
                        ' read.
                        Application.DoEvents()
                    End While

                    .Visible = True
                End With

                'データリーダークローズ
                sqlDataRdr.Close()

            End If
            ' Success overrides the status returned by Execute_Query, so callers see 0.
            Set_Data = 0

        Catch ex As Exception
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Cursor.Current = Cursors.Default

    End Function
    ''' <summary>
    ''' Works the same way as Set_Data, but runs Execute_Query_Compact and reads the shared
    ''' SqlCeResultSet instead of sqlDataRdr.
    ''' </summary>
    Private Function Set_Data_Compact(ByVal strWSQL As String) As Integer
        Dim sRow As Integer = 0
        Dim i As Integer = 0

        Try
            'データグリッドをクリアする
            With dgvData
                .Visible = False
                If .Rows.Count > 0 Then
                    For i = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With

            'データリーダーオープン
            Set_Data_Compact = Execute_Query_Compact(strWSQL, 1)
            Cursor.Current = Cursors.WaitCursor

            ' With no result set or no rows, the grid stays empty and the function still returns
            ' 0.
            If SqlCeResultSet IsNot Nothing AndAlso SqlCeResultSet.HasRows Then
                sRow = -1

                With dgvData
                    .Visible = False

                    While (SqlCeResultSet.Read())
                        sRow = sRow + 1
                        .Rows.Add()
                        .Rows(sRow).Cells(0).Value = SqlCeResultSet.Item("作成日").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(1).Value = SqlCeResultSet.Item("診断日").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(2).Value = SqlCeResultSet.Item("医師名").ToString().Trim()
                        .Rows(sRow).Cells(3).Value = SqlCeResultSet.Item("傷病名1").ToString().Trim()
                        .Rows(sRow).Cells(4).Value = SqlCeResultSet.Item("開始日1").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(5).Value = SqlCeResultSet.Item("終了日1").ToString().Replace(" 0:00:00", "").Trim()
                        .Rows(sRow).Cells(6).Value = SqlCeResultSet.Item("見込み1").ToString().Trim()

                        Application.DoEvents()
                    End While

                    .Visible = True
                End With

                'データリーダークローズ
                SqlCeResultSet.Close()

            End If
            Set_Data_Compact = 0

        Catch ex As Exception
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Cursor.Current = Cursors.Default

    End Function

    ''' <summary>
    ''' Adds the seven columns in the same order that Set_Data and Set_Data_Compact fill by index.
    ''' It returns 0 on success, or -1 after showing the error.
    ''' </summary>
    Private Function Set_Grid() As Integer
        Dim GridColumn As DataGridViewColumn
        Set_Grid = 0

        Cursor.Current = Cursors.WaitCursor

        Try


            With dgvData
                .Visible = False
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Column 0 holds 作成日. cmdOk_Click reads this column to build its query, so it
                    ' must stay first.
                    .Columns.Add("column1", "作成日")
                    .Columns(0).HeaderText = "作成日"
                    .Columns(0).Width = 90
                    .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                    .Columns.Add("column2", "診断日")
                    .Columns(1).HeaderText = "診断日"
                    .Columns(1).Width = 90
                    .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns.Add("column3", "医師")
                    .Columns(2).HeaderText = "医師"
                    .Columns(2).Width = 120

                    .Columns.Add("column4", "傷病名1")
                    .Columns(3).HeaderText = "傷病名1"
                    .Columns(3).Width = 160

                    .Columns.Add("column5", "開始日1")
                    .Columns(4).HeaderText = "開始日1"
                    .Columns(4).Width = 90

                    .Columns.Add("column6", "終了日1")
                    .Columns(5).HeaderText = "終了日1"
                    .Columns(5).Width = 90

                    .Columns.Add("column7", "見込み1")
                    .Columns(6).HeaderText = "見込み1"
                    .Columns(6).Width = 90

            End With

            For Each GridColumn In dgvData.Columns
                ' Turning off sorting keeps the rows in the order the query returned them.
                GridColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next GridColumn
            ' Full-row selection makes the current row the one the user sees highlighted.
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvData.Visible = True
            Return 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return -1
        End Try
    End Function
End Class
