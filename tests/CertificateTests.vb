Imports Shindansyo_Jibai

''' <summary>
''' Every test runs against the one program window that App.Start opens, so the engine chosen by
''' App.Use, the form contents and the saved rows carry from one test to the next. Each test
''' therefore uses its own patient numbers, so its database checks see only its own rows.
''' </summary>
Public Class CertificateTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs before every test. Only the first
    ''' call starts the program; after that App.Main is set and Start returns at once.
    ''' </summary>
    Public Sub New()
        App.Start()
    End Sub

    ''' <summary>
    ''' Runs once on Compact (0) and once on SQL Server (1). App.Use switches the open program only
    ''' when its current engine differs.
    ''' </summary>
    <Theory, InlineData(0), InlineData(1)>
    Public Sub Save_Stores_The_Certificate_With_Blank_Dates_Left_Empty(ByVal intEngine As Integer)
        App.Use(intEngine)
        Certificate.Save("1001", "山田　太郎", #5/1/2024#)
        Dim rows = App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='1001'")
        Assert.Single(rows)
        ' Fill enters the birth date in era form as S55/4/1. Showa 55 is 1925 + 55 = 1980, so the
        ' stored value must be 1980-04-01.
        Assert.Equal(#4/1/1980#, rows(0)("生年月日"))
        Assert.Equal(#5/31/2024#, rows(0)("通院終了"))
        ' Fill sets no end date for the first disease and no inpatient dates, so these columns
        ' must come back as DBNull and not as a default date.
        Assert.IsType(Of DBNull)(rows(0)("終了日1"))
        Assert.IsType(Of DBNull)(rows(0)("入院開始"))
        ' The value is copied out and asserted afterwards. An empty code shows that a successful
        ' 登録 clears the form.
        Dim strCode As String = Nothing
        UI.Run(Sub() strCode = App.Main.txtCode.Text)
        Assert.Equal("", strCode)
    End Sub

    <Fact>
    Public Sub Check_Data_Refuses_Each_Missing_Or_Wrong_Entry()
        ' Each key is the exact message expected. Its action breaks one field of an otherwise
        ' valid Fill, so a reworded message also fails this test.
        Dim cases As New Dictionary(Of String, Action) From {
            {"患者情報が未入力です。", Sub() App.Main.txtName.Text = ""},
            {"生年月日の入力形式が誤りです。", Sub() App.Main.txtBirth.Text = "abc"},
            {"傷病名１の病名・開始日のいずれかが指定されていません。", Sub() App.Main.txtSDay1.Value = Nothing},
            {"入院期間はどちらも指定して下さい。", Sub() App.Main.txtNday1.Value = #5/2/2024#},
            {"通院期間はどちらも指定して下さい。", Sub() App.Main.txtGDay1.Value = Nothing},
            {"診断日、作成日か医師名が指定されていません。", Sub() App.Main.cmbDoctor.Text = ""}}
        For Each c In cases
            ' Cleared on every pass, so the assertion sees only this case's messages.
            UI.Messages.Clear()
            UI.Run(Sub()
                       Certificate.Fill("1009", "検査　花子", #5/1/2024#)
                       c.Value.Invoke()
                       App.Main.cmdSave.PerformClick()
                       ' Fill never touches the inpatient dates. Without this clear, the one-sided
                       ' 入院期間 date from that case would stay in the form and change the message of
                       ' any later case.
                       App.Main.cmdClear.PerformClick()
                   End Sub)
            ' Exactly one message is allowed. A check that reports no problem, or two problems at
            ' once, fails here.
            Assert.Equal({c.Key}, UI.Messages)
        Next
        ' None of the refused cases may have stored a row.
        Assert.Empty(App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='1009'"))
    End Sub

    <Theory, InlineData(0), InlineData(1)>
    Public Sub Recall_Edit_And_Past_Entries_Work_On_The_Patients_Rows(ByVal intEngine As Integer)
        App.Use(intEngine)
        ' Fill writes 経過 plus the MMdd of the creation date into 症状経過, so each row can be
        ' identified: 5/1 gives 経過0501, 6/10 gives 経過0610 and the 1102 row gives 経過0520.
        Certificate.Save("1101", "鈴木　一郎", #5/1/2024#)
        Certificate.Save("1101", "鈴木　一郎", #6/10/2024#)
        Certificate.Save("1102", "佐藤　花子", #5/20/2024#)

        ' 前回記録: with 氏名でチェック on only the person comes back, off the latest certificate too.
        Dim strName As String = "", strByomei As String = "", strKeika As String = ""
        UI.Run(Sub()
                   App.Main.txtCode.Text = "1101"
                   App.Main.cmdCode.PerformClick()
                   strName = App.Main.txtName.Text & "|" & App.Main.txtBirth.Text : strByomei = App.Main.txtByomei1.Text
                   App.Main.chkPerson.Checked = False
                   ' Second recall for the same code, now with the check off. It must load the
                   ' 6/10 certificate, the latest of the two.
                   App.Main.cmdCode.PerformClick()
                   strKeika = App.Main.txtKeika.Text
               End Sub)
        Assert.Equal("鈴木　一郎|S55/4/1", strName)
        Assert.Equal("", strByomei)
        Assert.Equal("経過0610", strKeika)

        ' 修正: pick the 5/1 certificate, change it, 登録 updates that row; the next patient's is a new row.
        UI.Expect(Of frmDataSelect)(Sub(f)
                                        ' Picks the row whose first cell starts with 2024/05/01,
                                        ' the older of the two 1101 certificates.
                                        Dim row = f.dgvData.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.StartsWith("2024/05/01"))
                                        f.dgvData.CurrentCell = row.Cells(0)
                                        f.cmdOk.PerformClick()
                                    End Sub)
        UI.Run(Sub()
                   App.Main.cmdEdit.PerformClick()
                   ' Read before the edit, to prove that the chosen row and not the latest was
                   ' loaded (経過0501 below).
                   strKeika = App.Main.txtKeika.Text
                   App.Main.txtKeika.Text = "経過修正"
                   App.Main.cmdSave.PerformClick()
               End Sub)
        ' If edit mode were still on, this save would overwrite the edited row instead of adding a
        ' row for 1103.
        Certificate.Save("1103", "田中　三郎", #6/20/2024#)
        Assert.Equal("経過0501", strKeika)
        ' ORDER BY 作成日 puts 5/1 before 6/10, so the edited text must come first and the 6/10 row
        ' must be unchanged.
        Dim rows = App.Rows("SELECT 症状経過 FROM 診断書データ WHERE 患者番号='1101' ORDER BY 作成日")
        Assert.Equal({"経過修正", "経過0610"}, rows.Select(Function(r) r("症状経過").ToString))
        Assert.Single(App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='1103'"))

        ' 参照: double-click 症状経過 offers the patient's latest entry, and the others' in the grid.
        Dim strOthers As New List(Of String)
        UI.Expect(Of frmSansyoInput)(Sub(f)
                                         strOthers.AddRange(f.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString))
                                         f.cmdTenki1.PerformClick()
                                     End Sub)
        UI.Run(Sub()
                   ' The code is set first because the entry offered depends on the patient.
                   ' App.Raise calls the protected OnDoubleClick by reflection, as a real
                   ' double-click would.
                   App.Main.txtCode.Text = "1101"
                   App.Raise(App.Main.txtKeika, "OnDoubleClick")
                   strKeika = App.Main.txtKeika.Text
               End Sub)
        ' Latest by date for 1101 is the 6/10 row, not the 5/1 row edited above.
        Assert.Equal("経過0610", strKeika)
        Assert.Contains("経過0520", strOthers)

        ' 修正 → 印刷 leaves edit mode too: the next patient's certificate is a new row.
        UI.Expect(Of frmDataSelect)(Sub(f) f.cmdOk.PerformClick())
        UI.Run(Sub()
                   App.Main.cmdEdit.PerformClick()
                   ' With preview off, 印刷 prints directly instead of opening a preview.
                   App.Main.chkPreview.Checked = False
                   App.Main.cmdPrint.PerformClick()
               End Sub)
        Certificate.Save("1104", "高橋　四郎", #6/25/2024#)
        Assert.Single(App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='1104'"))
    End Sub

    <Fact>
    Public Sub Day_Counts_Fill_On_Entering_An_Empty_Field_And_Clear_Empties_The_Form()
        ' strCleared starts as "x", so a read that never happened cannot pass as empty.
        Dim strNisu As String = "", strKept As String = "", strCleared As String = "x"
        Dim dtmCleared As Object = Nothing
        UI.Run(Sub()
                   ' 5/1 to 5/10 counted inclusively gives 10 - 1 + 1 = 10 days.
                   App.Main.txtNday1.Value = #5/1/2024#
                   App.Main.txtNday2.Value = #5/10/2024#
                   App.Main.txtNNisu.Text = ""
                   App.Raise(App.Main.txtNNisu, "OnEnter")
                   strNisu = App.Main.txtNNisu.Text
                   ' A field that already holds a value keeps it when entered.
                   App.Main.txtGNisu.Text = "3"
                   App.Raise(App.Main.txtGNisu, "OnEnter")
                   strKept = App.Main.txtGNisu.Text
                   App.Main.cmdClear.PerformClick()
                   strCleared = App.Main.txtNNisu.Text
                   dtmCleared = App.Main.txtNday1.Value
               End Sub)
        Assert.Equal("10", strNisu)
        Assert.Equal("3", strKept)
        Assert.Equal("", strCleared)
        Assert.Null(dtmCleared)
    End Sub

End Class

Public Class PrintTests

    Public Sub New()
        App.Start()
    End Sub

    <Theory, InlineData(0), InlineData(1)>
    Public Sub Print_Writes_The_Pdf_Into_The_Patient_Folder_And_Saves_The_Record(ByVal intEngine As Integer)
        App.Use(intEngine)
        ' One folder per engine, emptied first, so Assert.Single counts only the PDF of this run.
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "jibai-pdf" & intEngine)
        If Directory.Exists(strFolder) Then Directory.Delete(strFolder, True)
        strSaveForderName = strFolder
        Dim strCode As String = ""
        UI.Run(Sub()
                   Certificate.Fill("123456", "印刷　太郎", #9/1/2024#)
                   App.Main.chkPreview.Checked = False
                   App.Main.cmdPrint.PerformClick()
                   ' Reads the name field. An empty result below shows that printing clears the
                   ' form.
                   strCode = App.Main.txtName.Text
               End Sub)
        ' Saved without printing; its row must have no file name.
        Certificate.Save("123457", "登録　次郎", #9/1/2024#)
        ' The folders come from the code padded to nine digits: 123456 gives 000123456, with the
        ' last three digits zeroed 000123000, and with the last two zeroed 000123400.
        Dim pdfs = Directory.GetFiles(Path.Combine(strFolder, "000123000", "000123400", "000123456"), "診断書-*.pdf")
        Assert.Single(pdfs)
        ' pdftotext with "-" writes the extracted text to standard output, read here as UTF-8.
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdfs(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
        Dim strText As String = p.StandardOutput.ReadToEnd()
        Assert.Contains("123456", strText)
        Assert.Contains("頚椎捻挫", strText)
        ' 作成日 9/1/2024 is printed in era form. Reiwa 6 is 2018 + 6 = 2024.
        Assert.Contains("R6/9/1", strText)
        Dim rows = App.Rows("SELECT ファイル名 FROM 診断書データ WHERE 患者番号='123456'")
        ' The stored name is compared after turning backslashes into slashes, to match the path
        ' GetFiles returned.
        Assert.Equal(pdfs(0), rows.Single()("ファイル名").ToString.Replace("\", "/"))
        Assert.IsType(Of DBNull)(App.Rows("SELECT ファイル名 FROM 診断書データ WHERE 患者番号='123457'").Single()("ファイル名"))
        Assert.Equal("", strCode)
    End Sub

    <Fact>
    Public Sub Preview_Shows_The_Values_And_Saves_Nothing_And_A_Bad_Number_Prints_Nothing()
        Dim strCaption As String = "", strText As String = ""
        ' Captures the caption and the first control's text of the preview window, then closes it.
        UI.Expect(Of Form)(Sub(f)
                               strCaption = f.Text
                               strText = f.Controls(0).Text
                               f.Close()
                           End Sub)
        UI.Messages.Clear()
        strSaveForderName = Path.Combine(Path.GetTempPath(), "jibai-preview")
        UI.Run(Sub()
                   Certificate.Fill("654321", "見本　花子", #9/2/2024#)
                   App.Main.chkPreview.Checked = True
                   App.Main.cmdPrint.PerformClick()
                   ' 登録 after a preview links no PDF: none was written.
                   App.Main.txtCode.Text = "654322"
                   App.Main.cmdSave.PerformClick()
                   ' A code with a letter must print nothing. Its message is the only one allowed
                   ' by the final assertion, so the preview and the 654322 save must raise none.
                   Certificate.Fill("12a", "見本　花子", #9/2/2024#)
                   App.Main.chkPreview.Checked = False
                   App.Main.cmdPrint.PerformClick()
                   App.Main.cmdClear.PerformClick()
               End Sub)
        Assert.Equal("自陪診断書", strCaption)
        Assert.Contains("見本　花子", strText)
        Assert.Contains("R6/9/2", strText)
        ' The preview stored no row for the previewed code.
        Assert.Empty(App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='654321'"))
        Assert.IsType(Of DBNull)(App.Rows("SELECT ファイル名 FROM 診断書データ WHERE 患者番号='654322'").Single()("ファイル名"))
        Assert.Single(UI.Messages)
    End Sub

End Class
