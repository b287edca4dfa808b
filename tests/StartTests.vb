Imports Shindansyo_Jibai

Public Class StartTests

    <Fact>
    Public Sub First_Start_Goes_Through_Trial_And_Creates_The_Database()
        App.Start()
        Assert.Contains("残り 30 日", App.TrialText)
        Dim strTitle As String = ""
        UI.Run(Sub() strTitle = App.Main.Text)
        Assert.Contains("診断書作成", strTitle)
        Assert.Contains("DBType=0", File.ReadAllText(App.IniFile))
        Assert.True(File.Exists(Path.Combine(App.Folder, "shindansyo_jibai.sdf")))
        Assert.Empty(App.Rows("SELECT * FROM 傷病名マスタ WHERE 区分='X'"))
    End Sub

End Class
