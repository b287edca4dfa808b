<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdOut = New System.Windows.Forms.Button
        Me.cmdDisp = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmbDoctor = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSByomei = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSDay2 = New WakoDateTimePicker.WakoDateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSDay1 = New WakoDateTimePicker.WakoDateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSCode = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdClose = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvData = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(771, 391)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdDelete)
        Me.Panel2.Controls.Add(Me.cmdOut)
        Me.Panel2.Controls.Add(Me.cmdDisp)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(643, 153)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(125, 235)
        Me.Panel2.TabIndex = 3
        '
        'cmdDelete
        '
        Me.cmdDelete.ForeColor = System.Drawing.Color.Red
        Me.cmdDelete.Location = New System.Drawing.Point(9, 79)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(107, 44)
        Me.cmdDelete.TabIndex = 55
        Me.cmdDelete.Text = "削除(&D)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdOut
        '
        Me.cmdOut.Location = New System.Drawing.Point(9, 145)
        Me.cmdOut.Name = "cmdOut"
        Me.cmdOut.Size = New System.Drawing.Size(107, 44)
        Me.cmdOut.TabIndex = 54
        Me.cmdOut.Text = "CSV出力(&O)"
        Me.cmdOut.UseVisualStyleBackColor = True
        '
        'cmdDisp
        '
        Me.cmdDisp.Location = New System.Drawing.Point(9, 18)
        Me.cmdDisp.Name = "cmdDisp"
        Me.cmdDisp.Size = New System.Drawing.Size(107, 44)
        Me.cmdDisp.TabIndex = 53
        Me.cmdDisp.Text = "帳票表示(&R)"
        Me.cmdDisp.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSearch)
        Me.GroupBox1.Controls.Add(Me.cmbDoctor)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtSByomei)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSDay2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSDay1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(631, 137)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索条件"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(517, 84)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(107, 44)
        Me.cmdSearch.TabIndex = 52
        Me.cmdSearch.Text = "検索(&S)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbDoctor.Location = New System.Drawing.Point(94, 109)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbDoctor.OutBackColor = System.Drawing.Color.White
        Me.cmbDoctor.Size = New System.Drawing.Size(166, 23)
        Me.cmbDoctor.TabIndex = 51
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(9, 113)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "主治医"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSByomei
        '
        Me.txtSByomei.BackColor = System.Drawing.Color.White
        Me.txtSByomei.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSByomei.Location = New System.Drawing.Point(93, 81)
        Me.txtSByomei.Name = "txtSByomei"
        Me.txtSByomei.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSByomei.OutBackColor = System.Drawing.Color.White
        Me.txtSByomei.Size = New System.Drawing.Size(406, 22)
        Me.txtSByomei.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 84)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "傷病名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSDay2
        '
        Me.txtSDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay2.Location = New System.Drawing.Point(258, 53)
        Me.txtSDay2.Name = "txtSDay2"
        Me.txtSDay2.Size = New System.Drawing.Size(117, 22)
        Me.txtSDay2.TabIndex = 7
        Me.txtSDay2.Value = New Date(2012, 7, 20, 7, 17, 22, 701)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(217, 55)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "から"
        '
        'txtSDay1
        '
        Me.txtSDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay1.Location = New System.Drawing.Point(93, 53)
        Me.txtSDay1.Name = "txtSDay1"
        Me.txtSDay1.Size = New System.Drawing.Size(117, 22)
        Me.txtSDay1.TabIndex = 5
        Me.txtSDay1.Value = New Date(2012, 7, 20, 7, 17, 22, 701)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 55)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "診断日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSName
        '
        Me.txtSName.BackColor = System.Drawing.Color.White
        Me.txtSName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSName.Location = New System.Drawing.Point(319, 25)
        Me.txtSName.Name = "txtSName"
        Me.txtSName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSName.OutBackColor = System.Drawing.Color.White
        Me.txtSName.Size = New System.Drawing.Size(180, 22)
        Me.txtSName.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(234, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "患者名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSCode
        '
        Me.txtSCode.BackColor = System.Drawing.Color.White
        Me.txtSCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSCode.Location = New System.Drawing.Point(93, 25)
        Me.txtSCode.Name = "txtSCode"
        Me.txtSCode.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSCode.OutBackColor = System.Drawing.Color.White
        Me.txtSCode.Size = New System.Drawing.Size(120, 22)
        Me.txtSCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "患者番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(643, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(125, 144)
        Me.Panel1.TabIndex = 1
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(9, 9)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(107, 44)
        Me.cmdClose.TabIndex = 53
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvData)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 153)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(634, 235)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "検索結果"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(3, 18)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 21
        Me.dgvData.Size = New System.Drawing.Size(628, 214)
        Me.dgvData.TabIndex = 0
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 391)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.Text = "作成データ検索"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSCode As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSDay2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSDay1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSByomei As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmbDoctor As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdDisp As System.Windows.Forms.Button
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents cmdOut As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
End Class
