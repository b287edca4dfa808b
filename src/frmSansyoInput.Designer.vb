<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSansyoInput
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbKako2 = New System.Windows.Forms.Label
        Me.lbKako = New System.Windows.Forms.Label
        Me.chkKako1 = New System.Windows.Forms.CheckBox
        Me.chkKako2 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvData = New System.Windows.Forms.DataGridView
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdTenki1 = New System.Windows.Forms.Button
        Me.cmdTenki2 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbKako2)
        Me.GroupBox1.Controls.Add(Me.lbKako)
        Me.GroupBox1.Controls.Add(Me.chkKako1)
        Me.GroupBox1.Controls.Add(Me.chkKako2)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(694, 167)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "本人　過去入力分"
        '
        'lbKako2
        '
        Me.lbKako2.BackColor = System.Drawing.Color.White
        Me.lbKako2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbKako2.Location = New System.Drawing.Point(27, 83)
        Me.lbKako2.Name = "lbKako2"
        Me.lbKako2.Size = New System.Drawing.Size(660, 70)
        Me.lbKako2.TabIndex = 1
        Me.lbKako2.Text = "*"
        '
        'lbKako
        '
        Me.lbKako.BackColor = System.Drawing.Color.White
        Me.lbKako.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbKako.Location = New System.Drawing.Point(27, 19)
        Me.lbKako.Name = "lbKako"
        Me.lbKako.Size = New System.Drawing.Size(660, 64)
        Me.lbKako.TabIndex = 0
        Me.lbKako.Text = "*"
        '
        'chkKako1
        '
        Me.chkKako1.AutoSize = True
        Me.chkKako1.Location = New System.Drawing.Point(10, 19)
        Me.chkKako1.Name = "chkKako1"
        Me.chkKako1.Size = New System.Drawing.Size(26, 19)
        Me.chkKako1.TabIndex = 2
        Me.chkKako1.Text = vbCrLf
        Me.chkKako1.UseVisualStyleBackColor = True
        '
        'chkKako2
        '
        Me.chkKako2.AutoSize = True
        Me.chkKako2.Location = New System.Drawing.Point(10, 86)
        Me.chkKako2.Name = "chkKako2"
        Me.chkKako2.Size = New System.Drawing.Size(26, 19)
        Me.chkKako2.TabIndex = 3
        Me.chkKako2.Text = vbCrLf
        Me.chkKako2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvData)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 190)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(694, 286)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "一般　過去入力分"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Location = New System.Drawing.Point(10, 22)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvData.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvData.RowTemplate.Height = 21
        Me.dgvData.Size = New System.Drawing.Size(677, 257)
        Me.dgvData.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(718, 15)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(107, 42)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdTenki1
        '
        Me.cmdTenki1.Location = New System.Drawing.Point(718, 98)
        Me.cmdTenki1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdTenki1.Name = "cmdTenki1"
        Me.cmdTenki1.Size = New System.Drawing.Size(107, 42)
        Me.cmdTenki1.TabIndex = 3
        Me.cmdTenki1.Text = "本人転記(&H)"
        Me.cmdTenki1.UseVisualStyleBackColor = True
        '
        'cmdTenki2
        '
        Me.cmdTenki2.Location = New System.Drawing.Point(718, 212)
        Me.cmdTenki2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdTenki2.Name = "cmdTenki2"
        Me.cmdTenki2.Size = New System.Drawing.Size(107, 42)
        Me.cmdTenki2.TabIndex = 4
        Me.cmdTenki2.Text = "一般転記(&I)"
        Me.cmdTenki2.UseVisualStyleBackColor = True
        '
        'frmSansyoInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 480)
        Me.Controls.Add(Me.cmdTenki2)
        Me.Controls.Add(Me.cmdTenki1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSansyoInput"
        Me.Text = "参照入力"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lbKako As System.Windows.Forms.Label
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents lbKako2 As System.Windows.Forms.Label
    Friend WithEvents cmdTenki1 As System.Windows.Forms.Button
    Friend WithEvents cmdTenki2 As System.Windows.Forms.Button
    Friend WithEvents chkKako1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKako2 As System.Windows.Forms.CheckBox
End Class
