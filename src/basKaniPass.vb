''' <summary>
''' Holds the trial and product settings that frmMain_Load fills in and that frmKaniPass reads and
''' then updates.
''' </summary>
Module basKaniPass

    '無料試用期間(日)
    Public intFreeDay As Integer = 30
    'プロダクトコード
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    'パスワード方式(1=簡易)
    Public intPassHoushiki As Integer = 1
    '会員ページ
    Public strMemberHP As String = ""
    '0=試用 -1=終了
    Public intUserComplet As Integer = 0

End Module
