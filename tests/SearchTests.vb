Imports Shindansyo_Jibai

''' <summary>
''' Exercises the history search form end to end through the UI helper. Each test saves certificates
''' and then calls Search. Search queues a handler for frmSearch before UI.Run clicks the menu item.
''' That order matters because the click blocks until the modal form closes, and the handler is the
''' only thing that fills the filters, clicks 検索, reads the grid and closes the form. Theories run
''' once with App.Use(0) and once with App.Use(1). Tests that check UI.Messages clear it first,
''' because the list keeps growing across tests.
''' </summary>
Public Class SearchTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so App.Start runs before every test in this
        ' class.
        App.Start()
    End Sub

    ''' <summary>Opens 作成履歴→検索, sets the filters, searches, and hands the open form to act.</summary>
    Private Function Search(ByVal setFilters As Action(Of frmSearch), Optional ByVal act As Action(Of frmSearch) = Nothing) As List(Of String)
        ' The handler fills this list on the UI thread, and it is read only after UI.Run has
        ' returned.
        Dim codes As New List(Of String)
        UI.Expect(Of frmSearch)(Sub(f)
                                    setFilters(f)
                                    f.cmdSearch.PerformClick()
                                    codes.AddRange(f.dgvData.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value & "/" & r.Cells(1).Value)))
                                    If act IsNot Nothing Then act(f)
                                    f.cmdClose.PerformClick()
                                End Sub)
        ' The menu click opens frmSearch modally, so UI.Run returns only after the handler's
        ' cmdClose click.
        UI.Run(Sub() App.Main.mnuHistorySearch.PerformClick())
        Return codes
    End Function

    <Theory, InlineData(0), InlineData(1)>
    Public Sub Each_Filter_Finds_Its_Certificates(ByVal intEngine As Integer)
        App.Use(intEngine)
        Certificate.Save("2001", "検索　一郎", #7/1/2024#, "検索医師")
        Certificate.Save("2002", "検索　二郎", #7/15/2024#, "検索医師")
        Certificate.Save("2003", "別名　三郎", #8/20/2024#, "検索医師")
        Assert.Equal({"2002/検索　二郎"}, Search(Sub(f) f.txtSCode.Text = "2002"))
        ' Sorted before comparing, so the order of rows in the grid is not part of the check.
        Assert.Equal({"2001/検索　一郎", "2002/検索　二郎"}, Search(Sub(f) f.txtSName.Text = "検索").OrderBy(Function(s) s))
        Assert.Equal(3, Search(Sub(f) f.cmbDoctor.Text = "検索医師").Count)
        ' The range 7/1 to 7/31 keeps 2001 (7/1) and 2002 (7/15) and drops 2003 (8/20), so a
        ' record dated on the first day must still be found.
        Assert.Equal({"2001/検索　一郎", "2002/検索　二郎"}, Search(Sub(f)
                                                                  f.cmbDoctor.Text = "検索医師"
                                                                  f.txtSDay1.Value = #7/1/2024#
                                                                  f.txtSDay2.Value = #7/31/2024#
                                                              End Sub).OrderBy(Function(s) s))
        Assert.Contains("2003/別名　三郎", Search(Sub(f) f.txtSByomei.Text = "頚椎"))
        Assert.Empty(Search(Sub(f) f.txtSByomei.Text = "該当なし"))
        ' A second click on 検索 while the grid fills is ignored.
        UI.Messages.Clear()
        Assert.Equal(3, Search(Sub(f)
                                   f.cmbDoctor.Text = "検索医師"
                                   ' The queued click runs only when the UI thread next pumps
                                   ' messages, for example while the handler's own click is
                                   ' filling the grid. The count must stay 3 and no message box
                                   ' may appear.
                                   f.BeginInvoke(New MethodInvoker(AddressOf f.cmdSearch.PerformClick))
                               End Sub).Count)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub A_Range_With_One_End_Is_Refused()
        UI.Messages.Clear()
        ' Only the start date is set, so the search must be refused with the range message. The
        ' returned list is not used.
        Search(Sub(f) f.txtSDay1.Value = #7/1/2024#)
        Assert.Equal({"期間は両方指定して下さい。"}, UI.Messages)
    End Sub

    <Theory, InlineData(0), InlineData(1)>
    Public Sub Csv_Export_Quotes_A_Name_With_A_Comma_And_Delete_Removes_The_Row(ByVal intEngine As Integer)
        App.Use(intEngine)
        ' A comma in the name forces the CSV writer to quote the field.
        Certificate.Save("2101", "姓,名", #7/2/2024#)
        Dim strCsv As String = Path.Combine(App.Folder, "out.csv")
        ' An old file from an earlier run would change the line count below.
        File.Delete(strCsv)
        Search(Sub(f) f.txtSCode.Text = "2101", Sub(f)
                                                     If DGV2CSV(f.dgvData, strCsv) <> 0 Then Throw New Exception("DGV2CSV")
                                                     f.cmdDelete.PerformClick()
                                                 End Sub)
        ' Two lines are expected: the header and the single row for 2101.
        Dim lines = File.ReadAllLines(strCsv, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("""2101"",""姓,名""", lines(1))
        Assert.Empty(App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='2101'"))
    End Sub

    <Theory, InlineData(0), InlineData(1)>
    Public Sub The_Next_Start_Lists_The_Doctors(ByVal intEngine As Integer)
        App.Use(intEngine)
        ' More than the 20 names the list first holds.
        Dim names = Enumerable.Range(1, 21).Select(Function(i) "医師Z" & i).ToList()
        For Each strDoctor In names
            Certificate.Save("2201", "医師　確認", #7/3/2024#, strDoctor)
        Next
        Dim intCount As Integer = 0
        UI.Run(Sub() intCount = Get_Doctor())
        ' Every saved name must appear among the first intCount + 1 entries of strDoctorName.
        Assert.Empty(names.Except(strDoctorName.Take(intCount + 1)))
    End Sub

    <Fact>
    Public Sub A_Database_Out_Of_Reach_Keeps_The_Entry_And_The_Row()
        App.Use(0)
        Certificate.Save("2301", "削除　不可", #7/4/2024#)
        ' Kept so the Finally block can restore the real database for later tests.
        Dim strCn As String = strConnectionStringCE
        Dim intRows As Integer = -1
        Dim strName As String = ""
        UI.Messages.Clear()
        Try
            Search(Sub(f) f.txtSCode.Text = "2301", Sub(f)
                                                         ' Points at a file in a folder that does not exist,
                                                         ' so both the delete and the save below fail.
                                                         strConnectionStringCE = "Data Source=" & Path.Combine(App.Folder, "none", "x.sdf")
                                                         f.cmdDelete.PerformClick()
                                                         intRows = f.dgvData.Rows.Count
                                                     End Sub)
            UI.Run(Sub()
                       Certificate.Fill("2302", "登録　不可", #7/4/2024#)
                       App.Main.cmdSave.PerformClick()
                       ' Read before cmdClear, because clearing would empty the field.
                       strName = App.Main.txtName.Text
                       App.Main.cmdClear.PerformClick()
                   End Sub)
        Finally
            strConnectionStringCE = strCn
        End Try
        ' The row stays in the grid and the success message is never shown after the failed
        ' delete.
        Assert.Equal(1, intRows)
        Assert.DoesNotContain("削除しました。", UI.Messages)
        Assert.Equal("登録　不可", strName)
        ' The stored row for 2301 survives, with the connection string restored.
        Assert.Single(App.Rows("SELECT * FROM 診断書データ WHERE 患者番号='2301'"))
    End Sub

End Class
