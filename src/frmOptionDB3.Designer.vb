<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionDB3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rdoSQL = New System.Windows.Forms.RadioButton()
        Me.rdoCompact = New System.Windows.Forms.RadioButton()
        Me.grpSQL = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDBName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.grpCompact = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.grpSQL.SuspendLayout()
        Me.grpCompact.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdoSQL
        '
        Me.rdoSQL.Location = New System.Drawing.Point(16, 12)
        Me.rdoSQL.Name = "rdoSQL"
        Me.rdoSQL.Size = New System.Drawing.Size(160, 24)
        Me.rdoSQL.TabIndex = 0
        Me.rdoSQL.TabStop = True
        Me.rdoSQL.Text = "SQL Server"
        '
        'rdoCompact
        '
        Me.rdoCompact.Location = New System.Drawing.Point(190, 12)
        Me.rdoCompact.Name = "rdoCompact"
        Me.rdoCompact.Size = New System.Drawing.Size(220, 24)
        Me.rdoCompact.TabIndex = 1
        Me.rdoCompact.TabStop = True
        Me.rdoCompact.Text = "SQL Server Compact"
        '
        'grpSQL
        '
        Me.grpSQL.Controls.Add(Me.Label1)
        Me.grpSQL.Controls.Add(Me.txtServer)
        Me.grpSQL.Controls.Add(Me.Label2)
        Me.grpSQL.Controls.Add(Me.txtDBName)
        Me.grpSQL.Controls.Add(Me.Label3)
        Me.grpSQL.Controls.Add(Me.txtUser)
        Me.grpSQL.Controls.Add(Me.Label4)
        Me.grpSQL.Controls.Add(Me.txtPassword)
        Me.grpSQL.Location = New System.Drawing.Point(12, 44)
        Me.grpSQL.Name = "grpSQL"
        Me.grpSQL.Size = New System.Drawing.Size(512, 150)
        Me.grpSQL.TabIndex = 2
        Me.grpSQL.Text = "SQL Server"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "サーバー名："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(138, 24)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(362, 22)
        Me.txtServer.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "データベース名："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDBName
        '
        Me.txtDBName.Location = New System.Drawing.Point(138, 54)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.Size = New System.Drawing.Size(362, 22)
        Me.txtDBName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ユーザーID："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(138, 84)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(362, 22)
        Me.txtUser.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(2, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 22)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "パスワード："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(138, 114)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(362, 22)
        Me.txtPassword.TabIndex = 7
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'grpCompact
        '
        Me.grpCompact.Controls.Add(Me.Label5)
        Me.grpCompact.Controls.Add(Me.txtFile)
        Me.grpCompact.Controls.Add(Me.cmdFile)
        Me.grpCompact.Location = New System.Drawing.Point(12, 202)
        Me.grpCompact.Name = "grpCompact"
        Me.grpCompact.Size = New System.Drawing.Size(512, 64)
        Me.grpCompact.TabIndex = 3
        Me.grpCompact.Text = "SQL Server Compact"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(2, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 22)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "ファイル："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(138, 24)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(292, 22)
        Me.txtFile.TabIndex = 1
        '
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(436, 21)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(64, 28)
        Me.cmdFile.TabIndex = 2
        Me.cmdFile.Text = "参照"
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(294, 278)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(110, 36)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(414, 278)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 36)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "データベースファイル(*.sdf)|*.sdf|すべてのファイル(*.*)|*.*"
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'frmOptionDB3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 326)
        Me.Controls.Add(Me.rdoSQL)
        Me.Controls.Add(Me.rdoCompact)
        Me.Controls.Add(Me.grpSQL)
        Me.Controls.Add(Me.grpCompact)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionDB3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "データベース設定"
        Me.grpSQL.ResumeLayout(False)
        Me.grpSQL.PerformLayout()
        Me.grpCompact.ResumeLayout(False)
        Me.grpCompact.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdoSQL As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCompact As System.Windows.Forms.RadioButton
    Friend WithEvents grpSQL As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents grpCompact As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
