Imports Shindansyo_Jibai

Public Class StartTests

    <Fact>
    Public Sub First_Start_Goes_Through_Trial_And_Creates_The_Database()
        App.Start()
        Assert.Contains("残り 30 日", App.TrialText)
        Dim strTitle As String = ""
        UI.Run(Sub() strTitle = App.Main.Text)
        Assert.Contains("診断書作成", strTitle)
        Assert.Contains("DBType=0", App.StartIni)
        Assert.True(File.Exists(Path.Combine(App.Folder, "shindansyo_jibai.sdf")))
        Assert.Empty(App.Rows("SELECT * FROM 傷病名マスタ WHERE 区分='X'"))
    End Sub

End Class

''' <summary>
''' The constructor starts the program for each test, so a dialog changed in one test starts fresh
''' in the next.
''' </summary>
Public Class DialogTests

    Public Sub New()
        App.Start()
    End Sub

    <Fact>
    Public Sub Trial_Dialog_Refuses_Passwords_Ends_On_終了_And_Stops_After_The_Trial()
        UI.Messages.Clear()
        UI.Expect(Of frmKaniPass)(Sub(f)
                                      ' Queued before the dialog opens. The wrong password should
                                      ' bring up exactly one message, and 終了 should then set
                                      ' intUserComplet to -1.
                                      f.txtPass.Text = "BYQE-1234"
                                      f.cmdPass.PerformClick()
                                      f.cmdEnd.PerformClick()
                                  End Sub)
        UI.Run(Sub() Call New frmKaniPass().ShowDialog())
        Assert.Equal({"パスワードが違います。"}, UI.Messages)
        Assert.Equal(-1, intUserComplet)

        Dim blnTrial As Boolean = True
        ' The whole ini file is saved so that changing StartDay can be undone after the check.
        Dim strIni As String = File.ReadAllText(App.IniFile)
        ' A start day 30 days ago ends the trial, so the trial button must be disabled.
        WritePrivateProfileString("KaniPass", "StartDay", Today.AddDays(-30).ToString("yyyy/MM/dd"), App.IniFile)
        UI.Expect(Of frmKaniPass)(Sub(f)
                                      blnTrial = f.cmdTrial.Enabled
                                      f.Close()
                                  End Sub)
        UI.Run(Sub() Call New frmKaniPass().ShowDialog())
        File.WriteAllText(App.IniFile, strIni)
        ' Reset because the global keeps its value for the tests that follow.
        intUserComplet = 0
        Assert.False(blnTrial)
    End Sub

    <Fact>
    Public Sub A_Setting_That_Cannot_Be_Read_Is_Reported_At_Start()
        Dim strIni As String = File.ReadAllText(App.IniFile)
        ' An unreadable DBType value should produce exactly one message box when frmMain starts.
        WritePrivateProfileString("Option", "DBType", "x", App.IniFile)
        UI.Messages.Clear()
        ' The trial dialog is answered with its trial button, so the start can go on.
        UI.Expect(Of frmKaniPass)(Sub(f) f.cmdTrial.PerformClick())
        Try
            UI.Run(Sub()
                       Using f As New frmMain
                           f.Show()
                       End Using
                   End Sub)
        Finally
            File.WriteAllText(App.IniFile, strIni)
        End Try
        Assert.Single(UI.Messages)
    End Sub

    <Fact>
    Public Sub Options_Are_Kept_For_The_Next_Start()
        UI.Expect(Of frmOption)(Sub(f)
                                    f.txtSaveForder.Text = "/tmp/jibai-pdf"
                                    f.txtUserName.Text = "テスト医院"
                                    f.cmdOk.PerformClick()
                                End Sub)
        UI.Run(Sub() App.Main.mnuToolOption.PerformClick())
        ' Blanked so that Get_Sys has to reload both values from the saved settings.
        strSaveForderName = "" : strUserName = ""
        Get_Sys()
        Assert.Equal("/tmp/jibai-pdf", strSaveForderName)
        Assert.Equal("テスト医院", strUserName)
    End Sub

    <Fact>
    Public Sub Help_Shows_The_Version_And_The_Manual_Is_There()
        Dim strVersion As String = ""
        Dim blnManual As Boolean
        UI.Expect(Of frmAbout2)(Sub(f)
                                    strVersion = f.lbVersion.Text
                                    f.cmdOk.PerformClick()
                                End Sub)
        UI.Run(Sub()
                   App.Main.mnuHelpAbout.PerformClick()
                   blnManual = App.Main.mnuHelpManual.Enabled
               End Sub)
        ' The About label must contain the program assembly's version string.
        Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString, strVersion)
        Assert.True(blnManual)
        Assert.True(File.Exists(Path.Combine(App.Folder, "manual.pdf")))
    End Sub

End Class
