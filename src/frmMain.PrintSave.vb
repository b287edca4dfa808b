' Fills a medical-certificate report from an Excel template using the form's controls, then either
' previews it or prints it, and can also write a PDF copy into a folder tree for each patient.
' Save_Data inserts one row into the 診断書データ table, built from the same controls, through one of
' two database helper sets. The two methods share strPDFFileName: Print_Start sets it only after a
' PDF has been written, and Save_Data stores it in the ファイル名 column, so the record links to a PDF
' only when Print_Start runs first. Escape_SQL doubles quotes in the text values that Save_Data
' places inside SQL string literals.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports VBExcel = VBReport.XlsReportCtrl

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------
    Private Function Print_Start() As Integer
        Dim strPrintFileName As String

        ' x is set to 1 or 0 to show whether a save folder is configured, and later takes
        ' Create_Forder's result.
        Dim x As Integer
        Dim flState As Boolean
        Dim lngCode As Integer
        ' Stays empty unless a save folder is configured, and an empty value means no PDF is
        ' written.
        Dim stPdfFile As String

        Dim strSaveForder As String = ""

        x = 0

        stPdfFile = ""

        Try

            ' Integer.Parse throws on an empty or non-numeric code, so the Catch below reports it
            ' and nothing is printed or saved as a PDF.
            lngCode = Integer.Parse(txtCode.Text)

            '用紙指定帳票の出力
            strViewCaption = "自陪診断書"

            With XlsReportCtrl1
                '保存フォルダ名
                If strSaveForderName.Length > 0 Then
                    ' Builds three folder levels from the patient code: a thousands bucket, a
                    ' hundreds bucket, then the code itself, each padded to nine digits. For code
                    ' 123456, Fix(123.456)*1000 gives 123000 and Fix(1234.56)*100 gives 123400, so
                    ' the path is root\000123000\000123400\000123456.
                    strSaveForder = strSaveForderName & "\" & _
                        Format(Fix(lngCode / 1000) * 1000, "000000000") & "\" & _
                        Format(Fix(lngCode / 100) * 100, "000000000") & "\" & _
                        Format(lngCode, "000000000")
                    x = 1
                Else
                    x = 0
                    strSaveForder = ""
                End If

                If strSaveForder.Length > 0 Then
                    ' The timestamp is precise to the second, so repeated prints for one patient
                    ' produce separate PDFs unless they fall within the same second, where
                    ' FileMode.Create would replace the earlier file.
                    stPdfFile = strSaveForder & "\診断書" & "-" & Date.Now.ToString("yyyyMMdd-HHmmss") & ".pdf"
                End If

                ' The template workbook is read from the application folder and must contain a
                ' sheet named 診断書, which Page.Begin selects below.
                strPrintFileName = Get_AppPath() & "\診断書.xls"

                .FileName = strPrintFileName
                ' The template is opened here, and every cell written between Page.Begin and
                ' Page.End goes onto that page.
                .Start.File()

                .Page.Begin("診断書", "1")
                '↑ Page.Begin(Optional SheetName, Optional Copy)

                '【臨時ヘッダー】

                '"F7","患者コード" 

                '【ヘッダー】
                .Cell("F7").Str = txtCode.Text

                ' Hospital name, address and telephone come from shared fields, not from controls
                ' on this form.
                .Cell("T60").Str = strUserName      '"病院名""Ｍ５３"(表示上)
                .Cell("T59").Str = strUserAdd
                .Cell("AI60").Str = strUserTel
                .Cell("T61").Str = cmbDoctor.Text   '"医師名"　Ｍ５５(表示上)

                '【患者情報】
                .Cell("I9").Str = txtName.Text                          '氏名
                .Cell("I8").Str = txtAddress.Text                       '住所
                .Cell("AE9").Str = cmbSex.Text                          '性別
                .Cell("AH9").Str = txtBirth.Text                        '生年月日

                '【病名１】
                If txtByomei1.Text.Length > 0 Then
                    .Cell("A11").Str = txtByomei1.Text
                    ' Each date cell is written only when its picker holds a value, and every date
                    ' on the sheet uses the same Convert_Date_Wareki format code 3.
                    If txtSDay1.Value Is Nothing = False Then
                        .Cell("W11").Str = Convert_Date_Wareki(txtSDay1.Value, 3)
                    End If
                    If txtEDay1.Value Is Nothing = False Then
                        .Cell("AE11").Str = Convert_Date_Wareki(txtEDay1.Value, 3)
                    End If
                    .Cell("AM11").Str = cmbMikomi1.Text
                End If

                '【病名２】
                If txtByomei2.Text.Length > 0 Then
                    ' Disease rows are nested: row 2 is printed only if disease 1 has a name, row
                    ' 3 only if row 2 does, and so on, so a gap in names hides every later row
                    ' even when it is filled in.
                    .Cell("A12").Str = txtByomei2.Text
                    If txtSDay2.Value Is Nothing = False Then
                        .Cell("W12").Str = Convert_Date_Wareki(txtSDay2.Value, 3)
                    End If
                    If txtEDay2.Value Is Nothing = False Then
                        .Cell("AE12").Str = Convert_Date_Wareki(txtEDay2.Value, 3)
                    End If
                    .Cell("AM12").Str = cmbMikomi2.Text

                    '【病名３】
                    If txtByomei3.Text.Length > 0 Then
                        .Cell("A13").Str = txtByomei3.Text
                        If txtSDay3.Value Is Nothing = False Then
                            .Cell("W13").Str = Convert_Date_Wareki(txtSDay3.Value, 3)
                        End If
                        If txtEDay3.Value Is Nothing = False Then
                            .Cell("AE13").Str = Convert_Date_Wareki(txtEDay3.Value, 3)
                        End If
                        .Cell("AM13").Str = cmbMikomi3.Text

                        '【病名４】
                        If txtByomei4.Text.Length > 0 Then
                            .Cell("A14").Str = txtByomei4.Text
                            If txtSDay4.Value Is Nothing = False Then
                                .Cell("W14").Str = Convert_Date_Wareki(txtSDay4.Value, 3)
                            End If
                            If txtEDay4.Value Is Nothing = False Then
                                .Cell("AE14").Str = Convert_Date_Wareki(txtEDay4.Value, 3)
                            End If
                            .Cell("AM14").Str = cmbMikomi4.Text

                            '【病名５】
                            If txtByomei5.Text.Length > 0 Then
                                .Cell("A15").Str = txtByomei5.Text
                                If txtSDay5.Value Is Nothing = False Then
                                    .Cell("W15").Str = Convert_Date_Wareki(txtSDay5.Value, 3)
                                End If
                                If txtEDay5.Value Is Nothing = False Then
                                    .Cell("AE15").Str = Convert_Date_Wareki(txtEDay5.Value, 3)
                                End If
                                .Cell("AM15").Str = cmbMikomi5.Text
                            End If
                        End If
                    End If
                End If

                '【受傷日】
                If txtJyusyoDay.Value Is Nothing = False Then
                    .Cell("AF16").Str = Convert_Date_Wareki(txtJyusyoDay.Value, 3)
                End If

                '【症状経過】
                .Cell("A18").Str = txtKeika.Text

                '【検査所見】
                .Cell("A39").Str = txtSyoken.Text

                '【意識障害の有無】
                .Cell("J47").Str = cmbIshiki.Text
                '【意識障害の程度】
                .Cell("T47").Str = txtTeido.Text
                '【意識障害の継続日数】
                .Cell("AG47").Str = txtKeizoku.Text

                '【既往症の有無】
                .Cell("J48").Str = cmbKiou.Text
                '【既往症】
                .Cell("T48").Str = txtKiou.Text

                '【後遺症の有無】
                .Cell("J49").Str = cmbKoisyo.Text

                '【入院期間】
                '【入院日数】
                '【入院実日数】
                If txtNday1.Value Is Nothing = False Then
                    ' The inpatient day count and dates print only when the start date is set, so
                    ' an end date entered without a start date never appears.
                    .Cell("F50").Str = txtNNisu.Text           '入院実日数
                    .Cell("I51").Str = Convert_Date_Wareki(txtNday1.Value, 3)
                    If txtNday2.Value Is Nothing = False Then
                        .Cell("X51").Str = Convert_Date_Wareki(txtNday2.Value, 3)
                    End If
                End If

                '【通院期間】
                '【通院日数】
                '【通院実日数】
                If txtGDay1.Value Is Nothing = False Then
                    .Cell("F52").Str = txtGNisu.Text           '通院実日数
                    ' The combined inpatient-plus-outpatient total is printed only inside the
                    ' outpatient block, so a case with inpatient days only leaves Q52 empty.
                    .Cell("Q52").Str = txtNisu.Text            '実日数　　　　　　　入院と通院の実日数合計
                    .Cell("I53").Str = Convert_Date_Wareki(txtGDay1.Value, 3)
                    If txtGDay2.Value Is Nothing = False Then
                        .Cell("X53").Str = Convert_Date_Wareki(txtGDay2.Value, 3)
                    End If
                End If
                '【診断確定日】
                If txtShindanDay.Value Is Nothing = False Then
                    .Cell("AJ51").Str = Convert_Date_Wareki(txtShindanDay.Value, 3)
                End If
                '【転帰】
                If Not cmbTenki.Text.Length = 0 Then
                    ' The outcome cell is left as the template has it when the combo box is empty.
                    .Cell("AJ52").Str = cmbTenki.Text
                End If

                '【ギプスの装着期間】
                '【固定具】
                If txtGipsDay1.Value Is Nothing = False Then
                    ' The fixation device text prints only together with a cast start date.
                    .Cell("AC55").Str = txtKotei.Text           '固定具
                    .Cell("I55").Str = Convert_Date_Wareki(txtGipsDay1.Value, 3)
                    If txtGipsDay2.Value Is Nothing = False Then
                        .Cell("T55").Str = Convert_Date_Wareki(txtGipsDay2.Value, 3)
                    End If
                End If

                '【付添看護期間】
                '【付添実日数】
                '【付添の理由】
                If txtKangoDay1.Value Is Nothing = False Then
                    ' The attendance day count and reason print only when the attendance start
                    ' date is set.
                    .Cell("F56").Str = txtKNisu.Text
                    .Cell("AJ57").Str = txtRiyu.Text
                    .Cell("I57").Str = Convert_Date_Wareki(txtKangoDay1.Value, 3)
                    If txtKangoDay2.Value Is Nothing = False Then
                        .Cell("X57").Str = Convert_Date_Wareki(txtKangoDay2.Value, 3)
                    End If
                End If

                '【作成日】
                If txtSakuseiDay.Value Is Nothing = False Then
                    .Cell("C61").Str = Convert_Date_Wareki(txtSakuseiDay.Value, 3)
                End If

                ' Centers the sheet horizontally on the paper before the page is closed.
                .Page.Attr.Center = VBExcel.xlPageCenter.xlPageHCenter

                .Page.End()

                'プレビュー時の画面状態 
                .Option.ViewCaption = strViewCaption
                .Option.ViewWindowState = FormWindowState.Maximized        '最大化
                .Option.ViewZoom = CType(-2, VBExcel.xlViewZoom)
                .Printer.ColorMode = False

                ' The preview branch never writes a PDF and never touches strPDFFileName, so that
                ' field keeps whatever value an earlier run left.
                If chkPreview.Checked = True Then
                    'プレビュー
                    .Out.PreView()
                Else

                    'プリンタ選択 
                    flState = .Option.SetPrinter(False, strPrinterName)

                    ' DoPrint runs whatever SetPrinter returned into flState.
                    .Out.DoPrint("診断書")
                    If stPdfFile.Length > 0 Then
                        ' The folder chain is created first because FileMode.Create makes the file
                        ' but not any missing parent directories.
                        x = Create_Forder(strSaveForder)
                        ' Using closes the stream, so the PDF is flushed and released for other
                        ' readers, also when writing it fails.
                        Using pdfFs = New System.IO.FileStream(stPdfFile, FileMode.Create)
                            ' The PDF is rendered from the same report that was just sent to the
                            ' printer.
                            .Out.PDF(pdfFs)
                        End Using
                        ' Save_Data stores strPDFFileName in the ファイル名 column, so it names only a
                        ' PDF that was written.
                        strPDFFileName = stPdfFile
                    End If
                End If
            End With

        Catch ex As Exception
            ' Any failure in this method ends up here, including a bad code, a missing template, a
            ' printer error or a file error. If the failure comes before the assignment above,
            ' strPDFFileName is left unchanged.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its '...' literal, for example O'Hara
    ''' becomes O''Hara. Nothing is returned unchanged, and concatenating Nothing in VB yields an
    ''' empty string.
    ''' </summary>
    Private Function Escape_SQL(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the result of the insert helper, or -1 when an exception is caught.
    ''' </summary>
    Private Function Save_Data() As Integer

        Dim strDate As String
        Dim SQL As String = ""
        Dim SQL1 As String = ""
        Dim SQL2 As String = ""
        Dim strWHERE As String = ""
        Dim flag As Integer

        Try
            ' Date.Parse throws on an empty or unreadable birth date, so nothing is inserted and
            ' the method returns -1. Assigning the Date to a String reformats it in the current
            ' culture's format.
            strDate = Date.Parse(txtBirth.Text)
            ' The opening parenthesis begins a fixed list of 13 columns, and the first 13 values
            ' in SQL2 must follow the same order. The closing parenthesis is added when the
            ' statement is executed.
            SQL = "INSERT INTO 診断書データ (患者番号,氏名,カナ氏名,性別,生年月日,作成日,医師名,傷病名1,開始日1,受傷日,症状経過,診断日,更新日"

            ' Date controls are concatenated without Escape_SQL and are converted to text by VB's
            ' default formatting. A picker whose Value is Nothing therefore contributes an empty
            ' '' literal instead of being left out.
            SQL2 = " values ('" & Escape_SQL(txtCode.Text) & "','" & Escape_SQL(txtName.Text) & "','" & Escape_SQL(txtKana.Text) & "','" & Escape_SQL(cmbSex.Text) & "','" & _
                    strDate & "','" & txtSakuseiDay.Value & "','" & Escape_SQL(cmbDoctor.Text) & "','" & Escape_SQL(txtByomei1.Text) & "','" & txtSDay1.Value & "','" & _
                    txtJyusyoDay.Value & "','" & Escape_SQL(txtKeika.Text) & "','" & txtShindanDay.Value & "','" & Date.Now & "'"

            ' Optional columns grow SQL1 and SQL2 in step, one ",column" for each ",'value'", so
            ' the counts stay equal. Any new optional column must be appended to both strings
            ' together.
            If txtEDay1.Value Is Nothing = False Then
                SQL1 = SQL1 & ",終了日1"
                SQL2 = SQL2 & ",'" & txtEDay1.Value & "'"
            End If

            If cmbMikomi1.Text.Length > 0 Then
                SQL1 = SQL1 & ",見込み1"
                SQL2 = SQL2 & ",'" & Escape_SQL(cmbMikomi1.Text) & "'"
            End If


            ' Unlike the printout, each disease slot from 2 to 5 is checked only against its own
            ' name, so a filled slot 4 is saved even when slot 3 is empty.
            If txtByomei2.Text.Length > 0 Then
                SQL1 = SQL1 & ",傷病名2"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtByomei2.Text) & "'"
                If txtSDay2.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",開始日2"
                    ' Start date, end date and prognosis for a slot are saved only when that
                    ' slot's name is non-empty, which matches the print side.
                    SQL2 = SQL2 & ",'" & txtSDay2.Value & "'"
                End If
                If txtEDay2.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",終了日2"
                    SQL2 = SQL2 & ",'" & txtEDay2.Value & "'"
                End If
                If cmbMikomi2.Text.Length > 0 Then
                    SQL1 = SQL1 & ",見込み2"
                    SQL2 = SQL2 & ",'" & Escape_SQL(cmbMikomi2.Text) & "'"
                End If
            End If


            If txtByomei3.Text.Length > 0 Then
                SQL1 = SQL1 & ",傷病名3"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtByomei3.Text) & "'"
                If txtSDay3.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",開始日3"
                    SQL2 = SQL2 & ",'" & txtSDay3.Value & "'"
                End If
                If txtEDay3.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",終了日3"
                    SQL2 = SQL2 & ",'" & txtEDay3.Value & "'"
                End If
                If cmbMikomi3.Text.Length > 0 Then
                    SQL1 = SQL1 & ",見込み3"
                    SQL2 = SQL2 & ",'" & Escape_SQL(cmbMikomi3.Text) & "'"
                End If
            End If

            If txtByomei4.Text.Length > 0 Then
                SQL1 = SQL1 & ",傷病名4"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtByomei4.Text) & "'"
                If txtSDay4.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",開始日4"
                    SQL2 = SQL2 & ",'" & txtSDay4.Value & "'"
                End If
                If txtEDay4.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",終了日4"
                    SQL2 = SQL2 & ",'" & txtEDay4.Value & "'"
                End If
                If cmbMikomi4.Text.Length > 0 Then
                    SQL1 = SQL1 & ",見込み4"
                    SQL2 = SQL2 & ",'" & Escape_SQL(cmbMikomi4.Text) & "'"
                End If
            End If


            If txtByomei5.Text.Length > 0 Then
                SQL1 = SQL1 & ",傷病名5"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtByomei5.Text) & "'"
                If txtSDay5.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",開始日5"
                    SQL2 = SQL2 & ",'" & txtSDay5.Value & "'"
                End If
                If txtEDay5.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",終了日5"
                    SQL2 = SQL2 & ",'" & txtEDay5.Value & "'"
                End If
                If cmbMikomi5.Text.Length > 0 Then
                    SQL1 = SQL1 & ",見込み5"
                    SQL2 = SQL2 & ",'" & Escape_SQL(cmbMikomi5.Text) & "'"
                End If
            End If

            If txtZip.Text.Length > 0 Then
                SQL1 = SQL1 & ",郵便番号"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtZip.Text) & "'"
            End If

            If txtAddress.Text.Length > 0 Then
                SQL1 = SQL1 & ",住所"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtAddress.Text) & "'"
            End If

            If txtSyoken.Text.Length > 0 Then
                SQL1 = SQL1 & ",検査所見"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtSyoken.Text) & "'"
            End If

            If cmbIshiki.Text.Length > 0 Then
                SQL1 = SQL1 & ",意識障害"
                SQL2 = SQL2 & ",'" & Escape_SQL(cmbIshiki.Text) & "'"
            End If
            If txtTeido.Text.Length > 0 Then
                SQL1 = SQL1 & ",意識障害程度"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtTeido.Text) & "'"
            End If
            If txtKeizoku.Text.Length > 0 Then
                SQL1 = SQL1 & ",意識障害期間"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtKeizoku.Text) & "'"
            End If

            If cmbKiou.Text.Length > 0 Then
                SQL1 = SQL1 & ",既往症の有無"
                SQL2 = SQL2 & ",'" & Escape_SQL(cmbKiou.Text) & "'"
            End If
            If txtKiou.Text.Length > 0 Then
                SQL1 = SQL1 & ",既往症"
                SQL2 = SQL2 & ",'" & Escape_SQL(txtKiou.Text) & "'"
            End If

            If cmbKoisyo.Text.Length > 0 Then
                SQL1 = SQL1 & ",後遺症の有無"
                SQL2 = SQL2 & ",'" & Escape_SQL(cmbKoisyo.Text) & "'"
            End If

            ' The inpatient end date and day count are stored only together with a start date,
            ' which mirrors the printed fields.
            If txtNday1.Value Is Nothing = False Then
                SQL1 = SQL1 & ",入院開始"
                SQL2 = SQL2 & ",'" & txtNday1.Value & "'"

                If txtNday2.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",入院終了"
                    SQL2 = SQL2 & ",'" & txtNday2.Value & "'"
                End If

                If txtNNisu.Text.Length > 0 Then
                    SQL1 = SQL1 & ",入院日数"
                    SQL2 = SQL2 & ",'" & Escape_SQL(txtNNisu.Text) & "'"
                End If
            End If


            If txtGDay1.Value Is Nothing = False Then
                SQL1 = SQL1 & ",通院開始"
                SQL2 = SQL2 & ",'" & txtGDay1.Value & "'"

                If txtGDay2.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",通院終了"
                    SQL2 = SQL2 & ",'" & txtGDay2.Value & "'"
                End If

                If txtGNisu.Text.Length > 0 Then
                    SQL1 = SQL1 & ",通院日数"
                    SQL2 = SQL2 & ",'" & Escape_SQL(txtGNisu.Text) & "'"
                End If

                ' The combined day total is saved only inside the outpatient block, the same
                ' condition used for printing it.
                If txtNisu.Text.Length > 0 Then
                    SQL1 = SQL1 & ",実日数"
                    SQL2 = SQL2 & ",'" & Escape_SQL(txtNisu.Text) & "'"
                End If

            End If

            If txtGipsDay1.Value Is Nothing = False Then
                SQL1 = SQL1 & ",ギプス開始"
                SQL2 = SQL2 & ",'" & txtGipsDay1.Value & "'"

                If txtGipsDay2.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",ギプス終了"
                    SQL2 = SQL2 & ",'" & txtGipsDay2.Value & "'"
                End If

                ' The fixation device is stored only when a cast start date exists, even if its
                ' text is filled in.
                If txtKotei.Text.Length > 0 Then
                    SQL1 = SQL1 & ",固定具"
                    SQL2 = SQL2 & ",'" & Escape_SQL(txtKotei.Text) & "'"
                End If

            End If

            If txtKangoDay1.Value Is Nothing = False Then
                SQL1 = SQL1 & ",付添看護開始"
                SQL2 = SQL2 & ",'" & txtKangoDay1.Value & "'"

                If txtKangoDay2.Value Is Nothing = False Then
                    SQL1 = SQL1 & ",付添看護終了"
                    SQL2 = SQL2 & ",'" & txtKangoDay2.Value & "'"
                End If

                If txtKNisu.Text.Length > 0 Then
                    SQL1 = SQL1 & ",付添日数"
                    SQL2 = SQL2 & ",'" & Escape_SQL(txtKNisu.Text) & "'"
                End If

                ' The attendance reason and day count depend on the attendance start date, not on
                ' each other.
                If txtRiyu.Text.Length > 0 Then
                    SQL1 = SQL1 & ",付添理由"
                    SQL2 = SQL2 & ",'" & Escape_SQL(txtRiyu.Text) & "'"
                End If

            End If

            ' The outcome is one of the few optional columns that stand alone, outside any
            ' date-dependent block.
            If cmbTenki.Text.Length > 0 Then
                SQL1 = SQL1 & ",転帰"
                SQL2 = SQL2 & ",'" & Escape_SQL(cmbTenki.Text) & "'"
            End If

            ' This links the record to the PDF written by the last Print_Start run.
            If strPDFFileName.Length > 0 Then
                SQL1 = SQL1 & ",ファイル名"
                ' The path is escaped because a folder or file name can contain a single quote.
                SQL2 = SQL2 & ",'" & Escape_SQL(strPDFFileName) & "'"
            End If

            ' intDBType 1 selects the SQL helper set, and any other value selects the Compact
            ' helpers. Both paths run the same statement text.
            If intDBType = 1 Then
                Save_Data = DB_Open_SQL()
                ' Save_Data first receives the open result and is then overwritten by the query
                ' result, so the caller sees only the query's outcome, while the close result
                ' stays in flag. strWHERE is empty, so the text is INSERT INTO 診断書データ (fixed
                ' columns + SQL1) values (fixed values + SQL2).
                Save_Data = Execute_Query(SQL & SQL1 & ")" & SQL2 & strWHERE & ")", 0)
                flag = DB_Close_SQL()
            Else
                Save_Data = DB_Open_Compact()
                Save_Data = Execute_Query_Compact(SQL & SQL1 & ")" & SQL2 & strWHERE & ")", 0)
                flag = DB_Close_Compact()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Tells the caller the save failed, whether the failure came from parsing the birth
            ' date or from the database helpers.
            Save_Data = -1
        End Try
    End Function

End Class
