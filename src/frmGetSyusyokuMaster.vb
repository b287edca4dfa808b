''' <summary>
''' Downloads a zipped master file from a fixed web address, unpacks it into the work folder under
''' the application path, and reloads the 区分 'Z' rows of the 傷病名マスタ table from the newest extracted
''' z_ file. Load arms a one-shot flag, and the first Activated event turns it into an enabled
''' Timer1. The Tick handler then runs the whole job once the form is showing. intDBType picks one
''' of two loaders that differ only in which database functions they call. The form closes itself
''' when the Tick handler ends, whatever the outcome.
''' </summary>
Public Class frmGetSyusyokuMaster

    ''' <summary>
    ''' Set to 1 by Load and cleared by the first Activated event, so later activations never
    ''' re-enable Timer1.
    ''' </summary>
    Private lngWFirstTime As Long = 0

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub frmGetSyusyokuMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If lngWFirstTime = 1 Then

            lngWFirstTime = 0
            Me.Timer1.Enabled = True

        End If

    End Sub

    Private Sub frmGetSyusyokuMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lngWFirstTime = 1

        ' Left blank until Timer1_Tick writes the status text and the running line count.
        Me.lbMSG.Text = ""
        Me.lbCount.Text = ""

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'http://www.iryohoken.go.jp/shinryohoshu/sonota.html#master
        '「その他関連資料」→「マスターデータ」からzの最新版をダウンロード
        Dim strWURL As String = "http://www.iryohoken.go.jp/shinryohoshu/downloadMenu/zFile"
        Dim strWError As String
        Dim strWDIR As String
        Dim strWFileZip As String = ""

        Dim lngRTN As Integer

        strWDIR = Get_AppPath()

        ' The download always overwrites work\z.zip under the application path.
        strWFileZip = strWDIR & "\work" & "\z.zip"
        strWError = ""
        ' Disabled first so the job runs once; the DoEvents calls below would otherwise let
        ' further ticks re-enter this handler.
        Timer1.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        Me.lbMSG.Text = "診療情報提供サービスから最新のマスタをダウンロードします。"
        ' An empty return string means success; any other text is shown as the error message.
        strWError = DownLoadFile_VBOnly(strWURL, strWFileZip)

        If strWError.Length = 0 Then

            '解凍処理
            '①対象となるzipファイル（ｚ_から始まるファイル名）をworkフォルダへダウンロード
            '②workフォルダでｚ_から始まり、最新のzipファイルを解凍

            Me.lbMSG.Text = "ダウンロードファイルを解凍しています。"
            ' DoEvents lets the label repaint around the blocking Decompression call.
            Application.DoEvents()
            Decompression(strWFileZip, strWDIR & "\work", strWDIR & strLhasaExe)
            Application.DoEvents()

            Dim strFiles() As String
            Dim strMasterFile As String
            strFiles = IO.Directory.GetFiles(strWDIR & "\work", "z_*")
            ' After sorting by name, the last entry counts as newest; for example, z_1.txt and
            ' z_2.txt give z_2.txt. Older z_ files left in work also take part.
            Array.Sort(strFiles)

            strMasterFile = ""
            If strFiles.Length > 0 Then

                strMasterFile = strFiles(strFiles.Length - 1)

            End If

            ' When no z_ file matched, the path stays empty and the extraction error is shown.
            If IO.File.Exists(strMasterFile) = True Then

                'データベースへ保管
                Me.lbMSG.Text = "データを保存しています。"

                ' 1 selects the DB_Open_SQL path; every other value uses the Compact functions.
                If intDBType = 1 Then
                    lngRTN = Syusyoku_Data_Put(strMasterFile)
                Else
                    lngRTN = Syusyoku_Data_Put_Compact(strMasterFile)
                End If
                Cursor.Current = Cursors.Default
                '終了
                MessageBox.Show("終了しました。", "修飾語マスタ取得", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                Cursor.Current = Cursors.Default
                MessageBox.Show("解凍できませんでした。", "解凍エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Else
            Cursor.Current = Cursors.Default
            MessageBox.Show("エラー発生：" & strWError, "ダウンロードエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Reached on every path, so the form closes after success or either error.
        Me.Close()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Replaces every 区分='Z' row of 傷病名マスタ, the same table the B loader fills, with the Shift_JIS
    ''' CSV lines over the DB_Open_SQL connection; always returns 0.
    ''' </summary>
    Private Function Syusyoku_Data_Put(ByVal strWFile As String) As Integer

        Dim strFields() As String

        Dim lngRTN As Integer
        Dim strSQL As String

        Dim strWFieldValues As String
        Dim lngWCount As Integer

        lngWCount = 0
        '件数

        Using MyFile As New FileIO.TextFieldParser(strWFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            MyFile.TextFieldType = FileIO.FieldType.Delimited
            MyFile.SetDelimiters(",")

            lngRTN = DB_Open_SQL()

            Dim strDeleteSQL As String
            strDeleteSQL = "DELETE FROM 傷病名マスタ WHERE 区分='Z'"
            ' Old Z rows are deleted before any insert, so a run that stops partway leaves only
            ' the rows inserted so far.
            lngRTN = Execute_Query(strDeleteSQL, 0)

            strSQL = "INSERT INTO 傷病名マスタ (コード,区分,名称,カナ名称,単独使用禁止) VALUES ("

            Do While Not MyFile.EndOfData

                strFields = MyFile.ReadFields()
                lngWCount = lngWCount + 1
                ' Counts every line read, including skipped ones.
                Me.lbCount.Text = lngWCount.ToString

                ' Unlike the B loader, the skip test is on the third field, which here is also the
                ' code.
                If Not strFields(2).Length = 0 Then

                    ' 名称 comes from the 7th field rather than the 6th, and 単独使用禁止 is fixed at '0';
                    ' quotes are doubled so each value stays inside its SQL literal.
                    strWFieldValues = "'" & Replace(strFields(2), "'", "''") & "','" & Replace(strFields(1), "'", "''") & "','" & Replace(strFields(6), "'", "''") & "','" & Replace(strFields(9), "'", "''") & "','0'"

                    lngRTN = Execute_Query(strSQL & strWFieldValues & ")", 0)

                End If

                Application.DoEvents()

            Loop
        End Using

        ' Closed after the Using block, so the parser is disposed first.
        lngRTN = DB_Close_SQL()

        Syusyoku_Data_Put = 0

    End Function

    ''' <summary>
    ''' Does the same delete, skip rule and column mapping as Syusyoku_Data_Put, but through the
    ''' Compact open, query and close functions; always returns 0.
    ''' </summary>
    Private Function Syusyoku_Data_Put_Compact(ByVal strWFile As String) As Integer

        Dim strFields() As String

        Dim lngRTN As Integer
        Dim strSQL As String

        Dim strWFieldValues As String
        Dim lngWCount As Integer

        lngWCount = 0
        '件数

        Using MyFile As New FileIO.TextFieldParser(strWFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            MyFile.TextFieldType = FileIO.FieldType.Delimited
            MyFile.SetDelimiters(",")

            lngRTN = DB_Open_Compact()

            Dim strDeleteSQL As String
            strDeleteSQL = "DELETE FROM 傷病名マスタ WHERE 区分='Z'"
            lngRTN = Execute_Query_Compact(strDeleteSQL, 0)

            strSQL = "INSERT INTO 傷病名マスタ (コード,区分,名称,カナ名称,単独使用禁止) VALUES ("

            Do While Not MyFile.EndOfData

                strFields = MyFile.ReadFields()
                lngWCount = lngWCount + 1
                Me.lbCount.Text = lngWCount.ToString

                If Not strFields(2).Length = 0 Then

                    strWFieldValues = "'" & Replace(strFields(2), "'", "''") & "','" & Replace(strFields(1), "'", "''") & "','" & Replace(strFields(6), "'", "''") & "','" & Replace(strFields(9), "'", "''") & "','0'"

                    lngRTN = Execute_Query_Compact(strSQL & strWFieldValues & ")", 0)

                End If

                Application.DoEvents()

            Loop
        End Using

        lngRTN = DB_Close_Compact()

        Syusyoku_Data_Put_Compact = 0


    End Function

End Class
