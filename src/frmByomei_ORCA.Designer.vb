<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmByomei_ORCA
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbAge = New System.Windows.Forms.Label()
        Me.lbBirth = New System.Windows.Forms.Label()
        Me.lbName = New System.Windows.Forms.Label()
        Me.lbKana = New System.Windows.Forms.Label()
        Me.lbCode = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdByomei1 = New System.Windows.Forms.Button()
        Me.cmdByomei2 = New System.Windows.Forms.Button()
        Me.cmdByomei3 = New System.Windows.Forms.Button()
        Me.cmdByomei4 = New System.Windows.Forms.Button()
        Me.cmdByomei5 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbMikomi5 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay5 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtSDay5 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei5 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbMikomi4 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay4 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtSDay4 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei4 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbMikomi3 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay3 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtSDay3 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei3 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbMikomi2 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtSDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei2 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbMikomi1 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtSDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei1 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdTenki = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbAge)
        Me.GroupBox2.Controls.Add(Me.lbBirth)
        Me.GroupBox2.Controls.Add(Me.lbName)
        Me.GroupBox2.Controls.Add(Me.lbKana)
        Me.GroupBox2.Controls.Add(Me.lbCode)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(663, 50)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "患者情報"
        '
        'lbAge
        '
        Me.lbAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbAge.Location = New System.Drawing.Point(595, 18)
        Me.lbAge.Name = "lbAge"
        Me.lbAge.Size = New System.Drawing.Size(52, 19)
        Me.lbAge.TabIndex = 14
        Me.lbAge.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbBirth
        '
        Me.lbBirth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbBirth.Location = New System.Drawing.Point(483, 18)
        Me.lbBirth.Name = "lbBirth"
        Me.lbBirth.Size = New System.Drawing.Size(114, 19)
        Me.lbBirth.TabIndex = 13
        Me.lbBirth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbName
        '
        Me.lbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbName.Location = New System.Drawing.Point(337, 18)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(149, 19)
        Me.lbName.TabIndex = 12
        Me.lbName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbKana
        '
        Me.lbKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbKana.Location = New System.Drawing.Point(191, 18)
        Me.lbKana.Name = "lbKana"
        Me.lbKana.Size = New System.Drawing.Size(149, 19)
        Me.lbKana.TabIndex = 11
        Me.lbKana.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbCode
        '
        Me.lbCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCode.Location = New System.Drawing.Point(99, 18)
        Me.lbCode.Name = "lbCode"
        Me.lbCode.Size = New System.Drawing.Size(94, 19)
        Me.lbCode.TabIndex = 10
        Me.lbCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(9, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 19)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "患者番号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvData)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(779, 307)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "傷病名"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Location = New System.Drawing.Point(9, 21)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 21
        Me.dgvData.Size = New System.Drawing.Size(764, 277)
        Me.dgvData.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(797, 20)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(99, 37)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdByomei1
        '
        Me.cmdByomei1.Location = New System.Drawing.Point(797, 80)
        Me.cmdByomei1.Name = "cmdByomei1"
        Me.cmdByomei1.Size = New System.Drawing.Size(99, 37)
        Me.cmdByomei1.TabIndex = 6
        Me.cmdByomei1.Text = "病名１へ"
        Me.cmdByomei1.UseVisualStyleBackColor = True
        '
        'cmdByomei2
        '
        Me.cmdByomei2.Location = New System.Drawing.Point(797, 123)
        Me.cmdByomei2.Name = "cmdByomei2"
        Me.cmdByomei2.Size = New System.Drawing.Size(99, 37)
        Me.cmdByomei2.TabIndex = 7
        Me.cmdByomei2.Text = "病名２へ"
        Me.cmdByomei2.UseVisualStyleBackColor = True
        '
        'cmdByomei3
        '
        Me.cmdByomei3.Location = New System.Drawing.Point(797, 166)
        Me.cmdByomei3.Name = "cmdByomei3"
        Me.cmdByomei3.Size = New System.Drawing.Size(99, 37)
        Me.cmdByomei3.TabIndex = 8
        Me.cmdByomei3.Text = "病名３へ"
        Me.cmdByomei3.UseVisualStyleBackColor = True
        '
        'cmdByomei4
        '
        Me.cmdByomei4.Location = New System.Drawing.Point(797, 209)
        Me.cmdByomei4.Name = "cmdByomei4"
        Me.cmdByomei4.Size = New System.Drawing.Size(99, 37)
        Me.cmdByomei4.TabIndex = 9
        Me.cmdByomei4.Text = "病名４へ"
        Me.cmdByomei4.UseVisualStyleBackColor = True
        '
        'cmdByomei5
        '
        Me.cmdByomei5.Location = New System.Drawing.Point(797, 252)
        Me.cmdByomei5.Name = "cmdByomei5"
        Me.cmdByomei5.Size = New System.Drawing.Size(99, 37)
        Me.cmdByomei5.TabIndex = 10
        Me.cmdByomei5.Text = "病名５へ"
        Me.cmdByomei5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbMikomi5)
        Me.GroupBox3.Controls.Add(Me.txtEDay5)
        Me.GroupBox3.Controls.Add(Me.txtSDay5)
        Me.GroupBox3.Controls.Add(Me.txtByomei5)
        Me.GroupBox3.Controls.Add(Me.cmbMikomi4)
        Me.GroupBox3.Controls.Add(Me.txtEDay4)
        Me.GroupBox3.Controls.Add(Me.txtSDay4)
        Me.GroupBox3.Controls.Add(Me.txtByomei4)
        Me.GroupBox3.Controls.Add(Me.cmbMikomi3)
        Me.GroupBox3.Controls.Add(Me.txtEDay3)
        Me.GroupBox3.Controls.Add(Me.txtSDay3)
        Me.GroupBox3.Controls.Add(Me.txtByomei3)
        Me.GroupBox3.Controls.Add(Me.cmbMikomi2)
        Me.GroupBox3.Controls.Add(Me.txtEDay2)
        Me.GroupBox3.Controls.Add(Me.txtSDay2)
        Me.GroupBox3.Controls.Add(Me.txtByomei2)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.cmbMikomi1)
        Me.GroupBox3.Controls.Add(Me.txtEDay1)
        Me.GroupBox3.Controls.Add(Me.txtSDay1)
        Me.GroupBox3.Controls.Add(Me.txtByomei1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 381)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(779, 189)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "選択病名"
        '
        'cmbMikomi5
        '
        Me.cmbMikomi5.BackColor = System.Drawing.Color.White
        Me.cmbMikomi5.FormattingEnabled = True
        Me.cmbMikomi5.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi5.Location = New System.Drawing.Point(679, 152)
        Me.cmbMikomi5.Name = "cmbMikomi5"
        Me.cmbMikomi5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi5.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi5.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi5.TabIndex = 52
        '
        'txtEDay5
        '
        Me.txtEDay5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay5.Location = New System.Drawing.Point(565, 152)
        Me.txtEDay5.Name = "txtEDay5"
        Me.txtEDay5.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay5.TabIndex = 51
        Me.txtEDay5.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtSDay5
        '
        Me.txtSDay5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay5.Location = New System.Drawing.Point(443, 152)
        Me.txtSDay5.Name = "txtSDay5"
        Me.txtSDay5.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay5.TabIndex = 50
        Me.txtSDay5.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei5
        '
        Me.txtByomei5.BackColor = System.Drawing.Color.White
        Me.txtByomei5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei5.Location = New System.Drawing.Point(18, 152)
        Me.txtByomei5.Name = "txtByomei5"
        Me.txtByomei5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei5.OutBackColor = System.Drawing.Color.White
        Me.txtByomei5.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei5.TabIndex = 49
        '
        'cmbMikomi4
        '
        Me.cmbMikomi4.BackColor = System.Drawing.Color.White
        Me.cmbMikomi4.FormattingEnabled = True
        Me.cmbMikomi4.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi4.Location = New System.Drawing.Point(679, 123)
        Me.cmbMikomi4.Name = "cmbMikomi4"
        Me.cmbMikomi4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi4.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi4.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi4.TabIndex = 48
        '
        'txtEDay4
        '
        Me.txtEDay4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay4.Location = New System.Drawing.Point(565, 123)
        Me.txtEDay4.Name = "txtEDay4"
        Me.txtEDay4.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay4.TabIndex = 47
        Me.txtEDay4.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtSDay4
        '
        Me.txtSDay4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay4.Location = New System.Drawing.Point(443, 123)
        Me.txtSDay4.Name = "txtSDay4"
        Me.txtSDay4.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay4.TabIndex = 46
        Me.txtSDay4.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei4
        '
        Me.txtByomei4.BackColor = System.Drawing.Color.White
        Me.txtByomei4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei4.Location = New System.Drawing.Point(18, 123)
        Me.txtByomei4.Name = "txtByomei4"
        Me.txtByomei4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei4.OutBackColor = System.Drawing.Color.White
        Me.txtByomei4.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei4.TabIndex = 45
        '
        'cmbMikomi3
        '
        Me.cmbMikomi3.BackColor = System.Drawing.Color.White
        Me.cmbMikomi3.FormattingEnabled = True
        Me.cmbMikomi3.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi3.Location = New System.Drawing.Point(679, 95)
        Me.cmbMikomi3.Name = "cmbMikomi3"
        Me.cmbMikomi3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi3.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi3.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi3.TabIndex = 44
        '
        'txtEDay3
        '
        Me.txtEDay3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay3.Location = New System.Drawing.Point(565, 95)
        Me.txtEDay3.Name = "txtEDay3"
        Me.txtEDay3.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay3.TabIndex = 43
        Me.txtEDay3.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtSDay3
        '
        Me.txtSDay3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay3.Location = New System.Drawing.Point(443, 95)
        Me.txtSDay3.Name = "txtSDay3"
        Me.txtSDay3.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay3.TabIndex = 42
        Me.txtSDay3.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei3
        '
        Me.txtByomei3.BackColor = System.Drawing.Color.White
        Me.txtByomei3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei3.Location = New System.Drawing.Point(18, 95)
        Me.txtByomei3.Name = "txtByomei3"
        Me.txtByomei3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei3.OutBackColor = System.Drawing.Color.White
        Me.txtByomei3.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei3.TabIndex = 41
        '
        'cmbMikomi2
        '
        Me.cmbMikomi2.BackColor = System.Drawing.Color.White
        Me.cmbMikomi2.FormattingEnabled = True
        Me.cmbMikomi2.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi2.Location = New System.Drawing.Point(679, 67)
        Me.cmbMikomi2.Name = "cmbMikomi2"
        Me.cmbMikomi2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi2.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi2.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi2.TabIndex = 40
        '
        'txtEDay2
        '
        Me.txtEDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay2.Location = New System.Drawing.Point(565, 67)
        Me.txtEDay2.Name = "txtEDay2"
        Me.txtEDay2.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay2.TabIndex = 39
        Me.txtEDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtSDay2
        '
        Me.txtSDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay2.Location = New System.Drawing.Point(443, 67)
        Me.txtSDay2.Name = "txtSDay2"
        Me.txtSDay2.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay2.TabIndex = 38
        Me.txtSDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei2
        '
        Me.txtByomei2.BackColor = System.Drawing.Color.White
        Me.txtByomei2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei2.Location = New System.Drawing.Point(18, 67)
        Me.txtByomei2.Name = "txtByomei2"
        Me.txtByomei2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei2.OutBackColor = System.Drawing.Color.White
        Me.txtByomei2.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei2.TabIndex = 37
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(676, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "見込み"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(562, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 15)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "終了日"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(440, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "開始日"
        '
        'cmbMikomi1
        '
        Me.cmbMikomi1.BackColor = System.Drawing.Color.White
        Me.cmbMikomi1.FormattingEnabled = True
        Me.cmbMikomi1.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi1.Location = New System.Drawing.Point(679, 39)
        Me.cmbMikomi1.Name = "cmbMikomi1"
        Me.cmbMikomi1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi1.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi1.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi1.TabIndex = 36
        '
        'txtEDay1
        '
        Me.txtEDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay1.Location = New System.Drawing.Point(565, 39)
        Me.txtEDay1.Name = "txtEDay1"
        Me.txtEDay1.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay1.TabIndex = 34
        Me.txtEDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtSDay1
        '
        Me.txtSDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay1.Location = New System.Drawing.Point(443, 39)
        Me.txtSDay1.Name = "txtSDay1"
        Me.txtSDay1.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay1.TabIndex = 32
        Me.txtSDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei1
        '
        Me.txtByomei1.BackColor = System.Drawing.Color.White
        Me.txtByomei1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei1.Location = New System.Drawing.Point(18, 39)
        Me.txtByomei1.Name = "txtByomei1"
        Me.txtByomei1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei1.OutBackColor = System.Drawing.Color.White
        Me.txtByomei1.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei1.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "傷病名"
        '
        'cmdTenki
        '
        Me.cmdTenki.Location = New System.Drawing.Point(797, 329)
        Me.cmdTenki.Name = "cmdTenki"
        Me.cmdTenki.Size = New System.Drawing.Size(99, 37)
        Me.cmdTenki.TabIndex = 13
        Me.cmdTenki.Text = "転記終了"
        Me.cmdTenki.UseVisualStyleBackColor = True
        '
        'frmByomei_ORCA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 576)
        Me.Controls.Add(Me.cmdTenki)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdByomei5)
        Me.Controls.Add(Me.cmdByomei4)
        Me.Controls.Add(Me.cmdByomei3)
        Me.Controls.Add(Me.cmdByomei2)
        Me.Controls.Add(Me.cmdByomei1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmByomei_ORCA"
        Me.Text = "ORCA 患者　傷病名"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbAge As System.Windows.Forms.Label
    Friend WithEvents lbBirth As System.Windows.Forms.Label
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents lbKana As System.Windows.Forms.Label
    Friend WithEvents lbCode As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdByomei1 As System.Windows.Forms.Button
    Friend WithEvents cmdByomei2 As System.Windows.Forms.Button
    Friend WithEvents cmdByomei3 As System.Windows.Forms.Button
    Friend WithEvents cmdByomei4 As System.Windows.Forms.Button
    Friend WithEvents cmdByomei5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMikomi5 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents txtEDay5 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtSDay5 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtByomei5 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmbMikomi4 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents txtEDay4 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtSDay4 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtByomei4 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmbMikomi3 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents txtEDay3 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtSDay3 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtByomei3 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmbMikomi2 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents txtEDay2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtSDay2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtByomei2 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbMikomi1 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents txtEDay1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtSDay1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtByomei1 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdTenki As System.Windows.Forms.Button
End Class
