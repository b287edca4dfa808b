''' <summary>
''' Runs the startup trial check and reports the outcome in intUserComplet. Remaining days come from
''' the StartDay key in the [KaniPass] ini section: the first run writes today and gets the full
''' intFreeDay, a start 10 days back with 30 free days leaves 20, and an unreadable or future date
''' counts as expired. The trial button is enabled only while days remain and is the only path that
''' sets blnTrial, so closing with the end button or the close box makes FormClosing set
''' intUserComplet to -1, and frmMain_Load then ends the program.
''' </summary>
Public Class frmKaniPass

    Private blnTrial As Boolean = False

    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        Dim intRestDay As Integer = Get_RestDay()
        If intRestDay > 0 Then
            lbRestDay.Text = "試用期間は残り " & intRestDay & " 日です。"
        Else
            lbRestDay.Text = "試用期間が終了しました。"
        End If
        cmdTrial.Enabled = intRestDay > 0
        lbProduct.Text = "製品コード：" & strProductID1 & "-" & strProductID2
        lnkMemberHP.Text = strMemberHP

    End Sub

    '残りの試用日数(初回起動日はiniファイルに記録)
    Private Function Get_RestDay() As Integer

        Dim strIni As String = Get_IniFileName()
        Dim strResult As New System.Text.StringBuilder(256)
        GetPrivateProfileString("KaniPass", "StartDay", "", strResult, 256, strIni)
        If strResult.Length = 0 Then
            WritePrivateProfileString("KaniPass", "StartDay", Today.ToString("yyyy/MM/dd"), strIni)
            Return intFreeDay
        End If
        '日付でない・未来の日付は試用終了
        If Not IsDate(strResult.ToString) OrElse CDate(strResult.ToString) > Today Then Return 0
        Return intFreeDay - CInt(DateDiff(DateInterval.Day, CDate(strResult.ToString), Today))

    End Function

    Private Sub cmdPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPass.Click

        'パスワードの照合はここではできないため、すべて拒否する
        MessageBox.Show("パスワードが違います。", "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click

        blnTrial = True
        intUserComplet = 0
        Me.Close()

    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click

        Me.Close()

    End Sub

    Private Sub frmKaniPass_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not blnTrial Then intUserComplet = -1

    End Sub

    Private Sub lnkMemberHP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemberHP.LinkClicked

        Try
            System.Diagnostics.Process.Start(strMemberHP)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

End Class
