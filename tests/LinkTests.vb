Imports Shindansyo_Jibai

''' <summary>The master download site, the disease-name search, ORCA and the postal-code service, through the stand-ins.</summary>
Public Class LinkTests

    ''' <summary>
    ''' Runs before each test, but the program starts only once; the settings made here persist into
    ''' later tests.
    ''' </summary>
    Public Sub New()
        App.Start()
    End Sub

    <Theory, InlineData(0), InlineData(1)>
    Public Sub Master_Downloads_Replace_Their_Rows_And_The_Search_Composes_A_Name(ByVal intEngine As Integer)
        App.Use(intEngine)
        UI.Messages.Clear()
        ' B is downloaded twice. The expected count of 10 B rows, not 20, shows that each download
        ' replaces the category's rows instead of appending to them.
        For Each menu In {"B", "Z", "B"}
            If menu = "B" Then
                ' The download starts by raising OnActivated on the dialog as it opens.
                UI.Expect(Of frmGetByomeiMaster)(Sub(f) App.Raise(f, "OnActivated"))
                UI.Run(Sub() App.Main.mnuToolGetByomei.PerformClick())
            Else
                UI.Expect(Of frmGetSyusyokuMaster)(Sub(f) App.Raise(f, "OnActivated"))
                UI.Run(Sub() App.Main.mnuToolGetSyusyoku.PerformClick())
            End If
        Next
        ' One completion message for each of the three downloads.
        Assert.Equal({"終了しました。", "終了しました。", "終了しました。"}, UI.Messages)
        Assert.Equal(10, App.Rows("SELECT * FROM 傷病名マスタ WHERE 区分='B'").Count)
        Assert.Equal(8, App.Rows("SELECT * FROM 傷病名マスタ WHERE 区分='Z'").Count)

        ' Starts at -1, so a search that was never run cannot pass as zero hits.
        Dim intNoHit As Integer = -1
        UI.Expect(Of frmByomeiMasterSearch)(Sub(f)
                                                f.txtWord.Text = "該当なし"
                                                f.cmdSearch.PerformClick()
                                                intNoHit = f.dgvData.Rows.Count
                                                ' みぎ is added as the prefix with cmdMae, then
                                                ' けいついねんざ is set as the name with cmdSet, composing
                                                ' 右 + 頚椎捻挫.
                                                For Each strPick In {"みぎ", "けいついねんざ"}
                                                    f.txtWord.Text = strPick
                                                    f.cmdSearch.PerformClick()
                                                    f.dgvData.CurrentCell = f.dgvData.Rows(0).Cells(0)
                                                    If strPick = "みぎ" Then f.cmdMae.PerformClick() Else f.cmdSet.PerformClick()
                                                Next
                                                f.cmdOk.PerformClick()
                                            End Sub)
        ' Handles the second opening, which is cancelled; the field must keep the name composed
        ' before.
        UI.Expect(Of frmByomeiMasterSearch)(Sub(f) f.cmdCancel.PerformClick())
        Dim strByomei As String = "", strKept As String = ""
        UI.Run(Sub()
                   App.Main.cmdClear.PerformClick()
                   App.Main.cmdByomei1.PerformClick()
                   strByomei = App.Main.txtByomei1.Text
                   App.Main.cmdByomei1.PerformClick()
                   strKept = App.Main.txtByomei1.Text
               End Sub)
        Assert.Equal(0, intNoHit)
        Assert.Equal("右頚椎捻挫", strByomei)
        Assert.Equal("右頚椎捻挫", strKept)
    End Sub

    <Fact>
    Public Sub A_Failed_Download_Is_Reported_And_Keeps_The_Rows()
        App.Use(0)
        Dim intBefore As Integer = App.Rows("SELECT * FROM 傷病名マスタ").Count
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Points the default proxy at port 9 on loopback, where no server of this run listens, so
        ' the request fails.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        UI.Messages.Clear()
        UI.Expect(Of frmGetByomeiMaster)(Sub(f) App.Raise(f, "OnActivated"))
        Try
            UI.Run(Sub() App.Main.mnuToolGetByomei.PerformClick())
        Finally
            ' Restored in Finally, so later tests use the normal proxy even if the run throws.
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.StartsWith("エラー発生：", UI.Messages.Single())
        ' A failed download must leave the existing master rows in place.
        Assert.Equal(intBefore, App.Rows("SELECT * FROM 傷病名マスタ").Count)
    End Sub

    <Fact>
    Public Sub Orca_Fetches_Searches_And_Copies_Diagnoses()
        UI.Expect(Of frmORCASetting2_2)(Sub(f)
                                            f.txtIPAddress.Text = "127.0.0.1"
                                            f.txtPort.Text = "55432"
                                            f.txtDBName.Text = "orca"
                                            f.txtUser.Text = "orca"
                                            f.cmdOk.PerformClick()
                                        End Sub)
        Dim strFetched As String = "", strUnknown As String = "", strPicked As String = ""
        Dim blnShown As Boolean
        UI.Run(Sub()
                   App.Main.mnuToolORCA.PerformClick()
                   ' The ORCA button must become visible once the setting is saved.
                   blnShown = App.Main.cmdORCA.Visible
                   App.Main.cmdClear.PerformClick()
                   App.Main.txtCode.Text = "1"
                   App.Main.cmdORCA.PerformClick()
                   With App.Main
                       strFetched = String.Join("|", .txtName.Text, .txtKana.Text, .cmbSex.Text, .txtBirth.Text, .txtZip.Text, .txtAddress.Text)
                       UI.Messages.Clear()
                       ' Unknown code: the fields keep patient 1's data, and one message is shown.
                       .txtCode.Text = "999"
                       .cmdORCA.PerformClick()
                       strUnknown = .txtName.Text
                   End With
               End Sub)
        Assert.True(blnShown)
        Assert.Equal("山田　太郎|ヤマダ　タロウ|男|S55/4/1|1000001|東京都千代田区千代田1-1", strFetched)
        Assert.Equal("山田　太郎", strUnknown)
        Assert.Equal({"該当する患者がいません。"}, UI.Messages)

        UI.Expect(Of frmPatientSearchORCA2)(Sub(f)
                                                f.txtSearch.Text = "サトウ"
                                                f.cmdSearch.PerformClick()
                                                f.dgvData.CurrentCell = f.dgvData.Rows(0).Cells(0)
                                                f.cmdOk.PerformClick()
                                            End Sub)
        UI.Run(Sub()
                   App.Main.cmdClear.PerformClick()
                   ' An empty code opens the patient search instead of a direct fetch; the first
                   ' hit for サトウ is taken.
                   App.Main.txtCode.Text = ""
                   App.Main.cmdORCA.PerformClick()
                   strPicked = App.Main.txtName.Text & "|" & App.Main.txtBirth.Text & "|" & App.Main.cmbSex.Text
               End Sub)
        Assert.Equal("佐藤　花子|H4/8/15|女", strPicked)

        Dim intRows As Integer
        UI.Expect(Of frmByomei_ORCA)(Sub(f)
                                         intRows = f.dgvData.Rows.Count
                                         For i As Integer = 0 To 2
                                             f.dgvData.CurrentCell = f.dgvData.Rows(i).Cells(0)
                                             ' Rows 0 to 2 go to cmdByomei1 to cmdByomei3, found
                                             ' by name, so each row fills its own slot before
                                             ' cmdTenki copies them.
                                             CType(f.Controls.Find("cmdByomei" & (i + 1), True)(0), Button).PerformClick()
                                         Next
                                         f.cmdTenki.PerformClick()
                                     End Sub)
        Dim strCopied As String = ""
        UI.Run(Sub()
                   ' Patient 1 is fetched first because the diagnosis list is that patient's.
                   App.Main.txtCode.Text = "1"
                   App.Main.cmdORCA.PerformClick()
                   App.Main.cmdORCAByomei.PerformClick()
                   With App.Main
                       strCopied = String.Join("|", .txtByomei1.Text, .txtByomei2.Text, .txtByomei3.Text, CDate(.txtSDay1.Value).ToString("yyyy/MM/dd"), CDate(.txtEDay2.Value).ToString("yyyy/MM/dd"), .cmbMikomi2.Text)
                   End With
               End Sub)
        Assert.True(intRows >= 5)
        Assert.Equal("頚椎捻挫|腰椎捻挫|急性肺炎|2024/05/01|2024/06/15|治癒", strCopied)
    End Sub

    <Fact>
    Public Sub Postal_Code_Lookup_Fills_The_Address_Or_Says_There_Is_None()
        UI.Expect(Of frmOptionZipService)(Sub(f)
                                              f.chkUse.Checked = True
                                              f.txtAddress.Text = "http://127.0.0.1:18081/zip"
                                              f.cmdOk.PerformClick()
                                          End Sub)
        UI.Run(Sub() App.Main.mnuToolZipService.PerformClick())
        ' Re-reads the saved setting; 1 shows the service was switched on through the dialog.
        Get_Sys_ZipService()
        Assert.Equal(1, intZipWebService)

        UI.Messages.Clear()
        UI.Expect(Of frmZipService)(Sub(f) f.cmdOk.PerformClick())
        Dim strAddress As String = "", strKept As String = ""
        UI.Run(Sub()
                   App.Main.txtAddress.Text = ""
                   App.Main.txtZip.Text = "1000001"
                   ' Enabled by the test itself, so the click is not ignored.
                   App.Main.cmdZip.Enabled = True
                   App.Main.cmdZip.PerformClick()
                   strAddress = App.Main.txtAddress.Text
                   ' A code with no address must leave the address field unchanged and give one
                   ' message.
                   App.Main.txtZip.Text = "9999999"
                   App.Main.cmdZip.PerformClick()
                   strKept = App.Main.txtAddress.Text
               End Sub)
        Assert.Equal("東京都千代田区千代田", strAddress)
        Assert.Equal("東京都千代田区千代田", strKept)
        Assert.Equal({"該当する住所がありません。"}, UI.Messages)
    End Sub

End Class
