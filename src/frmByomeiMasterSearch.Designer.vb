<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmByomeiMasterSearch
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWord = New System.Windows.Forms.TextBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.cmdMae = New System.Windows.Forms.Button()
        Me.cmdAto = New System.Windows.Forms.Button()
        Me.cmdSet = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtByomei = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "検索語"
        '
        'txtWord
        '
        Me.txtWord.Location = New System.Drawing.Point(75, 12)
        Me.txtWord.Name = "txtWord"
        Me.txtWord.Size = New System.Drawing.Size(377, 26)
        Me.txtWord.TabIndex = 1
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(462, 8)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(120, 32)
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.Text = "検索(&S)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'dgvData
        '
        Me.dgvData.Location = New System.Drawing.Point(12, 48)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.Size = New System.Drawing.Size(440, 300)
        Me.dgvData.TabIndex = 3
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowHeadersVisible = False
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvData.MultiSelect = False
        '
        'cmdMae
        '
        Me.cmdMae.Location = New System.Drawing.Point(462, 48)
        Me.cmdMae.Name = "cmdMae"
        Me.cmdMae.Size = New System.Drawing.Size(120, 32)
        Me.cmdMae.TabIndex = 4
        Me.cmdMae.Text = "前に付ける"
        Me.cmdMae.UseVisualStyleBackColor = True
        '
        'cmdAto
        '
        Me.cmdAto.Location = New System.Drawing.Point(462, 86)
        Me.cmdAto.Name = "cmdAto"
        Me.cmdAto.Size = New System.Drawing.Size(120, 32)
        Me.cmdAto.TabIndex = 5
        Me.cmdAto.Text = "後に付ける"
        Me.cmdAto.UseVisualStyleBackColor = True
        '
        'cmdSet
        '
        Me.cmdSet.Location = New System.Drawing.Point(462, 124)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(120, 32)
        Me.cmdSet.TabIndex = 6
        Me.cmdSet.Text = "病名にする"
        Me.cmdSet.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 365)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 22)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "傷病名"
        '
        'txtByomei
        '
        Me.txtByomei.Location = New System.Drawing.Point(75, 362)
        Me.txtByomei.Name = "txtByomei"
        Me.txtByomei.Size = New System.Drawing.Size(377, 26)
        Me.txtByomei.TabIndex = 8
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(462, 278)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(120, 32)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Text = "決定(&O)"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(462, 316)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 32)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmByomeiMasterSearch
        '
        Me.AcceptButton = Me.cmdSearch
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtWord)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.dgvData)
        Me.Controls.Add(Me.cmdMae)
        Me.Controls.Add(Me.cmdAto)
        Me.Controls.Add(Me.cmdSet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtByomei)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmByomeiMasterSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "傷病名検索"
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWord As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents cmdMae As System.Windows.Forms.Button
    Friend WithEvents cmdAto As System.Windows.Forms.Button
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtByomei As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
