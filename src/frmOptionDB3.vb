''' <summary>
''' Chooses and configures the database the program uses, either SQL Server or a compact file. Load
''' reads both saved settings so each group shows its own values, and the radio buttons enable one
''' group at a time. OK creates the chosen database, sets intDBType and the matching connection
''' string, then saves everything with Put_Sys_DB. An exception in OK shows a message and leaves the
''' form open.
''' </summary>
Public Class frmOptionDB3

    Private Sub frmOptionDB3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        '保存済みの設定(両方)
        Get_SysADO()
        Get_Sys_Compact()

        txtServer.Text = strDBServer
        txtDBName.Text = strDBFilename
        txtUser.Text = strDBUser
        txtPassword.Text = strDBPassword
        txtFile.Text = strDBFileNameCE
        ' An empty saved path falls back to the default file name under the folder from
        ' Get_AppPath.
        If txtFile.Text.Length = 0 Then txtFile.Text = Get_AppPath() & "\" & strDefaultFileName

        '未設定の初回はCompact
        rdoSQL.Checked = intDBType = 1 AndAlso strDBFilename.Length > 0
        rdoCompact.Checked = Not rdoSQL.Checked

    End Sub

    ''' <summary>
    ''' Both buttons share this handler, so whichever one changes leaves exactly one group enabled.
    ''' </summary>
    Private Sub rdoSQL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSQL.CheckedChanged, rdoCompact.CheckedChanged

        grpSQL.Enabled = rdoSQL.Checked
        grpCompact.Enabled = Not rdoSQL.Checked

    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click

        SaveFileDialog1.FileName = txtFile.Text
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = SaveFileDialog1.FileName

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try
            If rdoSQL.Checked Then
                If txtServer.Text.Trim.Length = 0 OrElse txtDBName.Text.Trim.Length = 0 Then
                    MessageBox.Show("サーバー名とデータベース名を指定して下さい。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                strDBServer = txtServer.Text.Trim
                strDBFilename = txtDBName.Text.Trim
                strDBUser = txtUser.Text.Trim
                strDBPassword = txtPassword.Text
                '無ければデータベースとテーブルを作成
                Create_Database_SQL()
                intDBType = 1
                strConnectionString = Create_Connection()
            Else
                If txtFile.Text.Trim.Length = 0 Then txtFile.Text = Get_AppPath() & "\" & strDefaultFileName
                Cursor.Current = Cursors.WaitCursor
                strDBFileNameCE = txtFile.Text.Trim
                Create_Database_Compact()
                intDBType = 0
                strConnectionStringCE = Create_Connection_Compact()
            End If

            ' Both branches reach this save after intDBType and the connection string are set. If
            ' database creation throws, nothing is saved, but globals assigned before the failure
            ' keep their new values.
            Put_Sys_DB()
            Cursor.Current = Cursors.Default
            Me.Close()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

End Class
