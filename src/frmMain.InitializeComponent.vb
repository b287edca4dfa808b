Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''デザイナーで使用
    '''</summary>
    '''<remarks></remarks>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolZipService = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolGetByomei = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolGetSyusyoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolORCA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHistorySearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdORCA = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.chkPerson = New System.Windows.Forms.CheckBox()
        Me.cmdCode = New System.Windows.Forms.Button()
        Me.txtName = New wakoTextBoxKana.WakoTextBoxKana.WakoTextBoxKana()
        Me.txtKana = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmdZip = New System.Windows.Forms.Button()
        Me.cmbSex = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtAddress = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtZip = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBirth = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCode = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbDoctor = New WakoCombBoxEx.WakoComboBoxEx()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtSakuseiDay = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbTenki = New WakoCombBoxEx.WakoComboBoxEx()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtShindanDay = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtRiyu = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtKNisu = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtKangoDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtKangoDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtKotei = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtGipsDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtGipsDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtNisu = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtGNisu = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtGDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtGDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtNNisu = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNday2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtNday1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtKiou = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbKiou = New WakoCombBoxEx.WakoComboBoxEx()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbKoisyo = New WakoCombBoxEx.WakoComboBoxEx()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKeizoku = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTeido = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbIshiki = New WakoCombBoxEx.WakoComboBoxEx()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSyoken = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtKeika = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtJyusyoDay = New WakoDateTimePicker.WakoDateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbMikomi5 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay5 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.cmdByomei5 = New System.Windows.Forms.Button()
        Me.txtSDay5 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei5 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbMikomi4 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay4 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.cmdByomei4 = New System.Windows.Forms.Button()
        Me.txtSDay4 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei4 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbMikomi3 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay3 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.cmdByomei3 = New System.Windows.Forms.Button()
        Me.txtSDay3 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei3 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmbMikomi2 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.cmdByomei2 = New System.Windows.Forms.Button()
        Me.txtSDay2 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei2 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbMikomi1 = New WakoCombBoxEx.WakoComboBoxEx()
        Me.txtEDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.cmdByomei1 = New System.Windows.Forms.Button()
        Me.txtSDay1 = New WakoDateTimePicker.WakoDateTimePicker()
        Me.txtByomei1 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.XlsReportCtrl1 = New VBReport.XlsReportCtrl.XlsReportCtrl()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdORCAByomei = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTool, Me.mnuHistory, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(942, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileEnd})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(85, 22)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileEnd
        '
        Me.mnuFileEnd.Name = "mnuFileEnd"
        Me.mnuFileEnd.Size = New System.Drawing.Size(118, 22)
        Me.mnuFileEnd.Text = "終了(X)"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolDB, Me.ToolStripMenuItem1, Me.mnuToolOption, Me.ToolStripMenuItem3, Me.mnuToolZipService, Me.ToolStripSeparator1, Me.mnuToolGetByomei, Me.ToolStripMenuItem4, Me.mnuToolGetSyusyoku, Me.ToolStripMenuItem5, Me.mnuToolORCA})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(74, 22)
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuToolDB
        '
        Me.mnuToolDB.Name = "mnuToolDB"
        Me.mnuToolDB.Size = New System.Drawing.Size(191, 22)
        Me.mnuToolDB.Text = "データベース設定(&D)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'mnuToolOption
        '
        Me.mnuToolOption.Name = "mnuToolOption"
        Me.mnuToolOption.Size = New System.Drawing.Size(191, 22)
        Me.mnuToolOption.Text = "オプション(&O)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(188, 6)
        '
        'mnuToolZipService
        '
        Me.mnuToolZipService.Name = "mnuToolZipService"
        Me.mnuToolZipService.Size = New System.Drawing.Size(191, 22)
        Me.mnuToolZipService.Text = "郵便番号変換(&Z)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(188, 6)
        '
        'mnuToolGetByomei
        '
        Me.mnuToolGetByomei.Name = "mnuToolGetByomei"
        Me.mnuToolGetByomei.Size = New System.Drawing.Size(191, 22)
        Me.mnuToolGetByomei.Text = "病名マスタ取得(&B)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(188, 6)
        '
        'mnuToolGetSyusyoku
        '
        Me.mnuToolGetSyusyoku.Name = "mnuToolGetSyusyoku"
        Me.mnuToolGetSyusyoku.Size = New System.Drawing.Size(191, 22)
        Me.mnuToolGetSyusyoku.Text = "修飾語マスタ取得(&S)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(188, 6)
        '
        'mnuToolORCA
        '
        Me.mnuToolORCA.Name = "mnuToolORCA"
        Me.mnuToolORCA.Size = New System.Drawing.Size(191, 22)
        Me.mnuToolORCA.Text = "ORCA設定(&1)"
        '
        'mnuHistory
        '
        Me.mnuHistory.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHistorySearch})
        Me.mnuHistory.Name = "mnuHistory"
        Me.mnuHistory.Size = New System.Drawing.Size(86, 22)
        Me.mnuHistory.Text = "作成履歴(&R)"
        '
        'mnuHistorySearch
        '
        Me.mnuHistorySearch.Name = "mnuHistorySearch"
        Me.mnuHistorySearch.Size = New System.Drawing.Size(152, 22)
        Me.mnuHistorySearch.Text = "検索(&S)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpManual, Me.ToolStripMenuItem2, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpManual
        '
        Me.mnuHelpManual.Name = "mnuHelpManual"
        Me.mnuHelpManual.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpManual.Text = "オンラインマニュアル(&M)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpAbout.Text = "バージョン情報(&A)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdORCA)
        Me.GroupBox1.Controls.Add(Me.cmdEdit)
        Me.GroupBox1.Controls.Add(Me.chkPerson)
        Me.GroupBox1.Controls.Add(Me.cmdCode)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.cmdZip)
        Me.GroupBox1.Controls.Add(Me.cmbSex)
        Me.GroupBox1.Controls.Add(Me.txtAddress)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtZip)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtBirth)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtKana)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(841, 105)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdORCA
        '
        Me.cmdORCA.Location = New System.Drawing.Point(532, 20)
        Me.cmdORCA.Name = "cmdORCA"
        Me.cmdORCA.Size = New System.Drawing.Size(89, 23)
        Me.cmdORCA.TabIndex = 19
        Me.cmdORCA.Text = "ORCA参照"
        Me.cmdORCA.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(444, 20)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(69, 23)
        Me.cmdEdit.TabIndex = 18
        Me.cmdEdit.Text = "修正"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'chkPerson
        '
        Me.chkPerson.AutoSize = True
        Me.chkPerson.Checked = True
        Me.chkPerson.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPerson.Location = New System.Drawing.Point(327, 22)
        Me.chkPerson.Name = "chkPerson"
        Me.chkPerson.Size = New System.Drawing.Size(111, 19)
        Me.chkPerson.TabIndex = 17
        Me.chkPerson.Text = "患者情報のみ"
        Me.chkPerson.UseVisualStyleBackColor = True
        '
        'cmdCode
        '
        Me.cmdCode.Location = New System.Drawing.Point(247, 20)
        Me.cmdCode.Name = "cmdCode"
        Me.cmdCode.Size = New System.Drawing.Size(69, 23)
        Me.cmdCode.TabIndex = 16
        Me.cmdCode.Text = "参照"
        Me.cmdCode.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.FuriganaControl = Me.txtKana
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtName.Location = New System.Drawing.Point(83, 49)
        Me.txtName.Name = "txtName"
        Me.txtName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtName.OutBackColor = System.Drawing.Color.White
        Me.txtName.Size = New System.Drawing.Size(177, 22)
        Me.txtName.TabIndex = 3
        '
        'txtKana
        '
        Me.txtKana.BackColor = System.Drawing.Color.White
        Me.txtKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtKana.Location = New System.Drawing.Point(329, 47)
        Me.txtKana.Name = "txtKana"
        Me.txtKana.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKana.OutBackColor = System.Drawing.Color.White
        Me.txtKana.Size = New System.Drawing.Size(172, 22)
        Me.txtKana.TabIndex = 5
        '
        'cmdZip
        '
        Me.cmdZip.Location = New System.Drawing.Point(196, 75)
        Me.cmdZip.Name = "cmdZip"
        Me.cmdZip.Size = New System.Drawing.Size(56, 23)
        Me.cmdZip.TabIndex = 13
        Me.cmdZip.Text = "参照"
        Me.cmdZip.UseVisualStyleBackColor = True
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.White
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.Items.AddRange(New Object() {"男", "女"})
        Me.cmbSex.Location = New System.Drawing.Point(552, 46)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbSex.OutBackColor = System.Drawing.Color.White
        Me.cmbSex.Size = New System.Drawing.Size(57, 23)
        Me.cmbSex.TabIndex = 7
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress.Location = New System.Drawing.Point(310, 76)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtAddress.OutBackColor = System.Drawing.Color.White
        Me.txtAddress.Size = New System.Drawing.Size(461, 22)
        Me.txtAddress.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(262, 79)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 22)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "住所"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtZip
        '
        Me.txtZip.BackColor = System.Drawing.Color.White
        Me.txtZip.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtZip.Location = New System.Drawing.Point(84, 76)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtZip.OutBackColor = System.Drawing.Color.White
        Me.txtZip.Size = New System.Drawing.Size(106, 22)
        Me.txtZip.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 79)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 22)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "郵便番号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(711, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 22)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "例) H4/10/3"
        '
        'txtBirth
        '
        Me.txtBirth.BackColor = System.Drawing.Color.White
        Me.txtBirth.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBirth.Location = New System.Drawing.Point(688, 46)
        Me.txtBirth.Name = "txtBirth"
        Me.txtBirth.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtBirth.OutBackColor = System.Drawing.Color.White
        Me.txtBirth.Size = New System.Drawing.Size(126, 22)
        Me.txtBirth.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(616, 47)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 22)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "生年月日"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(510, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 22)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "性別"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(271, 51)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 22)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "フリガナ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 49)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "患者名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCode.Location = New System.Drawing.Point(83, 21)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCode.OutBackColor = System.Drawing.Color.White
        Me.txtCode.Size = New System.Drawing.Size(158, 22)
        Me.txtCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "患者番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(859, 39)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(81, 42)
        Me.cmdEnd.TabIndex = 2
        Me.cmdEnd.Text = "終了(&X)"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdORCAByomei)
        Me.GroupBox2.Controls.Add(Me.cmbDoctor)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.txtSakuseiDay)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.cmbTenki)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txtShindanDay)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.txtRiyu)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtKNisu)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.txtKangoDay2)
        Me.GroupBox2.Controls.Add(Me.txtKangoDay1)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.txtKotei)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtGipsDay2)
        Me.GroupBox2.Controls.Add(Me.txtGipsDay1)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtNisu)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtGNisu)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtGDay2)
        Me.GroupBox2.Controls.Add(Me.txtGDay1)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtNNisu)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtNday2)
        Me.GroupBox2.Controls.Add(Me.txtNday1)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtKiou)
        Me.GroupBox2.Controls.Add(Me.cmbKiou)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.cmbKoisyo)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtKeizoku)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtTeido)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.cmbIshiki)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtSyoken)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtKeika)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtJyusyoDay)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbMikomi5)
        Me.GroupBox2.Controls.Add(Me.txtEDay5)
        Me.GroupBox2.Controls.Add(Me.cmdByomei5)
        Me.GroupBox2.Controls.Add(Me.txtSDay5)
        Me.GroupBox2.Controls.Add(Me.txtByomei5)
        Me.GroupBox2.Controls.Add(Me.cmbMikomi4)
        Me.GroupBox2.Controls.Add(Me.txtEDay4)
        Me.GroupBox2.Controls.Add(Me.cmdByomei4)
        Me.GroupBox2.Controls.Add(Me.txtSDay4)
        Me.GroupBox2.Controls.Add(Me.txtByomei4)
        Me.GroupBox2.Controls.Add(Me.cmbMikomi3)
        Me.GroupBox2.Controls.Add(Me.txtEDay3)
        Me.GroupBox2.Controls.Add(Me.cmdByomei3)
        Me.GroupBox2.Controls.Add(Me.txtSDay3)
        Me.GroupBox2.Controls.Add(Me.txtByomei3)
        Me.GroupBox2.Controls.Add(Me.cmbMikomi2)
        Me.GroupBox2.Controls.Add(Me.txtEDay2)
        Me.GroupBox2.Controls.Add(Me.cmdByomei2)
        Me.GroupBox2.Controls.Add(Me.txtSDay2)
        Me.GroupBox2.Controls.Add(Me.txtByomei2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cmbMikomi1)
        Me.GroupBox2.Controls.Add(Me.txtEDay1)
        Me.GroupBox2.Controls.Add(Me.cmdByomei1)
        Me.GroupBox2.Controls.Add(Me.txtSDay1)
        Me.GroupBox2.Controls.Add(Me.txtByomei1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(840, 570)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(607, 541)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbDoctor.OutBackColor = System.Drawing.Color.White
        Me.cmbDoctor.Size = New System.Drawing.Size(136, 23)
        Me.cmbDoctor.TabIndex = 81
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(548, 545)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(52, 15)
        Me.Label37.TabIndex = 80
        Me.Label37.Text = "医師名"
        '
        'txtSakuseiDay
        '
        Me.txtSakuseiDay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSakuseiDay.Location = New System.Drawing.Point(423, 542)
        Me.txtSakuseiDay.Name = "txtSakuseiDay"
        Me.txtSakuseiDay.Size = New System.Drawing.Size(100, 22)
        Me.txtSakuseiDay.TabIndex = 79
        Me.txtSakuseiDay.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(365, 545)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 15)
        Me.Label38.TabIndex = 78
        Me.Label38.Text = "作成日"
        '
        'cmbTenki
        '
        Me.cmbTenki.BackColor = System.Drawing.Color.White
        Me.cmbTenki.FormattingEnabled = True
        Me.cmbTenki.Items.AddRange(New Object() {"治癒", "継続", "転医", "中止", "死亡"})
        Me.cmbTenki.Location = New System.Drawing.Point(247, 542)
        Me.cmbTenki.Name = "cmbTenki"
        Me.cmbTenki.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbTenki.OutBackColor = System.Drawing.Color.White
        Me.cmbTenki.Size = New System.Drawing.Size(88, 23)
        Me.cmbTenki.TabIndex = 77
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(204, 545)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 15)
        Me.Label36.TabIndex = 76
        Me.Label36.Text = "転帰"
        '
        'txtShindanDay
        '
        Me.txtShindanDay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtShindanDay.Location = New System.Drawing.Point(79, 542)
        Me.txtShindanDay.Name = "txtShindanDay"
        Me.txtShindanDay.Size = New System.Drawing.Size(100, 22)
        Me.txtShindanDay.TabIndex = 75
        Me.txtShindanDay.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(21, 545)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 15)
        Me.Label35.TabIndex = 74
        Me.Label35.Text = "診断日"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(416, 517)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 15)
        Me.Label31.TabIndex = 72
        Me.Label31.Text = "理由"
        '
        'txtRiyu
        '
        Me.txtRiyu.BackColor = System.Drawing.Color.White
        Me.txtRiyu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRiyu.Location = New System.Drawing.Point(459, 513)
        Me.txtRiyu.Name = "txtRiyu"
        Me.txtRiyu.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtRiyu.OutBackColor = System.Drawing.Color.White
        Me.txtRiyu.Size = New System.Drawing.Size(373, 22)
        Me.txtRiyu.TabIndex = 73
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(349, 517)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 15)
        Me.Label32.TabIndex = 71
        Me.Label32.Text = "日間"
        '
        'txtKNisu
        '
        Me.txtKNisu.BackColor = System.Drawing.Color.White
        Me.txtKNisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKNisu.Location = New System.Drawing.Point(306, 514)
        Me.txtKNisu.Name = "txtKNisu"
        Me.txtKNisu.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKNisu.OutBackColor = System.Drawing.Color.White
        Me.txtKNisu.Size = New System.Drawing.Size(43, 22)
        Me.txtKNisu.TabIndex = 70
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(181, 517)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(22, 15)
        Me.Label33.TabIndex = 68
        Me.Label33.Text = "～"
        '
        'txtKangoDay2
        '
        Me.txtKangoDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtKangoDay2.Location = New System.Drawing.Point(203, 514)
        Me.txtKangoDay2.Name = "txtKangoDay2"
        Me.txtKangoDay2.Size = New System.Drawing.Size(100, 22)
        Me.txtKangoDay2.TabIndex = 69
        Me.txtKangoDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtKangoDay1
        '
        Me.txtKangoDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtKangoDay1.Location = New System.Drawing.Point(79, 514)
        Me.txtKangoDay1.Name = "txtKangoDay1"
        Me.txtKangoDay1.Size = New System.Drawing.Size(100, 22)
        Me.txtKangoDay1.TabIndex = 67
        Me.txtKangoDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 517)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(67, 15)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "付添看護"
        '
        'txtKotei
        '
        Me.txtKotei.BackColor = System.Drawing.Color.White
        Me.txtKotei.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKotei.Location = New System.Drawing.Point(369, 484)
        Me.txtKotei.Name = "txtKotei"
        Me.txtKotei.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKotei.OutBackColor = System.Drawing.Color.White
        Me.txtKotei.Size = New System.Drawing.Size(264, 22)
        Me.txtKotei.TabIndex = 65
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(317, 487)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 15)
        Me.Label30.TabIndex = 64
        Me.Label30.Text = "固定具"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(180, 487)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 15)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "～"
        '
        'txtGipsDay2
        '
        Me.txtGipsDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtGipsDay2.Location = New System.Drawing.Point(203, 486)
        Me.txtGipsDay2.Name = "txtGipsDay2"
        Me.txtGipsDay2.Size = New System.Drawing.Size(100, 22)
        Me.txtGipsDay2.TabIndex = 63
        Me.txtGipsDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtGipsDay1
        '
        Me.txtGipsDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtGipsDay1.Location = New System.Drawing.Point(77, 486)
        Me.txtGipsDay1.Name = "txtGipsDay1"
        Me.txtGipsDay1.Size = New System.Drawing.Size(100, 22)
        Me.txtGipsDay1.TabIndex = 61
        Me.txtGipsDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 489)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 15)
        Me.Label29.TabIndex = 60
        Me.Label29.Text = "ギプス固定"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(731, 461)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 15)
        Me.Label27.TabIndex = 58
        Me.Label27.Text = "実日数"
        '
        'txtNisu
        '
        Me.txtNisu.BackColor = System.Drawing.Color.White
        Me.txtNisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtNisu.Location = New System.Drawing.Point(789, 457)
        Me.txtNisu.Name = "txtNisu"
        Me.txtNisu.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtNisu.OutBackColor = System.Drawing.Color.White
        Me.txtNisu.Size = New System.Drawing.Size(43, 22)
        Me.txtNisu.TabIndex = 59
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(679, 461)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(37, 15)
        Me.Label24.TabIndex = 57
        Me.Label24.Text = "日間"
        '
        'txtGNisu
        '
        Me.txtGNisu.BackColor = System.Drawing.Color.White
        Me.txtGNisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtGNisu.Location = New System.Drawing.Point(636, 458)
        Me.txtGNisu.Name = "txtGNisu"
        Me.txtGNisu.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtGNisu.OutBackColor = System.Drawing.Color.White
        Me.txtGNisu.Size = New System.Drawing.Size(43, 22)
        Me.txtGNisu.TabIndex = 56
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(511, 461)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 15)
        Me.Label25.TabIndex = 54
        Me.Label25.Text = "～"
        '
        'txtGDay2
        '
        Me.txtGDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtGDay2.Location = New System.Drawing.Point(533, 458)
        Me.txtGDay2.Name = "txtGDay2"
        Me.txtGDay2.Size = New System.Drawing.Size(100, 22)
        Me.txtGDay2.TabIndex = 55
        Me.txtGDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtGDay1
        '
        Me.txtGDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtGDay1.Location = New System.Drawing.Point(409, 458)
        Me.txtGDay1.Name = "txtGDay1"
        Me.txtGDay1.Size = New System.Drawing.Size(100, 22)
        Me.txtGDay1.TabIndex = 53
        Me.txtGDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(372, 460)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 15)
        Me.Label26.TabIndex = 52
        Me.Label26.Text = "通院"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(314, 464)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 15)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "日間"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNNisu
        '
        Me.txtNNisu.BackColor = System.Drawing.Color.White
        Me.txtNNisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtNNisu.Location = New System.Drawing.Point(272, 458)
        Me.txtNNisu.Name = "txtNNisu"
        Me.txtNNisu.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtNNisu.OutBackColor = System.Drawing.Color.White
        Me.txtNNisu.Size = New System.Drawing.Size(43, 22)
        Me.txtNNisu.TabIndex = 50
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(147, 459)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 15)
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "～"
        '
        'txtNday2
        '
        Me.txtNday2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtNday2.Location = New System.Drawing.Point(170, 458)
        Me.txtNday2.Name = "txtNday2"
        Me.txtNday2.Size = New System.Drawing.Size(100, 22)
        Me.txtNday2.TabIndex = 49
        Me.txtNday2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtNday1
        '
        Me.txtNday1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtNday1.Location = New System.Drawing.Point(44, 458)
        Me.txtNday1.Name = "txtNday1"
        Me.txtNday1.Size = New System.Drawing.Size(100, 22)
        Me.txtNday1.TabIndex = 47
        Me.txtNday1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 461)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 15)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "入院"
        '
        'txtKiou
        '
        Me.txtKiou.BackColor = System.Drawing.Color.White
        Me.txtKiou.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKiou.Location = New System.Drawing.Point(247, 429)
        Me.txtKiou.Name = "txtKiou"
        Me.txtKiou.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKiou.OutBackColor = System.Drawing.Color.White
        Me.txtKiou.Size = New System.Drawing.Size(268, 22)
        Me.txtKiou.TabIndex = 43
        '
        'cmbKiou
        '
        Me.cmbKiou.BackColor = System.Drawing.Color.White
        Me.cmbKiou.FormattingEnabled = True
        Me.cmbKiou.Items.AddRange(New Object() {"あり", "なし"})
        Me.cmbKiou.Location = New System.Drawing.Point(151, 428)
        Me.cmbKiou.Name = "cmbKiou"
        Me.cmbKiou.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKiou.OutBackColor = System.Drawing.Color.White
        Me.cmbKiou.Size = New System.Drawing.Size(88, 23)
        Me.cmbKiou.TabIndex = 42
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 431)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(139, 15)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "既往症及び既存障害"
        '
        'cmbKoisyo
        '
        Me.cmbKoisyo.BackColor = System.Drawing.Color.White
        Me.cmbKoisyo.FormattingEnabled = True
        Me.cmbKoisyo.Items.AddRange(New Object() {"あり", "なし"})
        Me.cmbKoisyo.Location = New System.Drawing.Point(655, 428)
        Me.cmbKoisyo.Name = "cmbKoisyo"
        Me.cmbKoisyo.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKoisyo.OutBackColor = System.Drawing.Color.White
        Me.cmbKoisyo.Size = New System.Drawing.Size(88, 23)
        Me.cmbKoisyo.TabIndex = 45
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(555, 432)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 15)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "後遺症の有無"
        '
        'txtKeizoku
        '
        Me.txtKeizoku.BackColor = System.Drawing.Color.White
        Me.txtKeizoku.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKeizoku.Location = New System.Drawing.Point(567, 399)
        Me.txtKeizoku.Name = "txtKeizoku"
        Me.txtKeizoku.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKeizoku.OutBackColor = System.Drawing.Color.White
        Me.txtKeizoku.Size = New System.Drawing.Size(204, 22)
        Me.txtKeizoku.TabIndex = 40
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(494, 402)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 15)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "継続期間"
        '
        'txtTeido
        '
        Me.txtTeido.BackColor = System.Drawing.Color.White
        Me.txtTeido.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeido.Location = New System.Drawing.Point(287, 399)
        Me.txtTeido.Name = "txtTeido"
        Me.txtTeido.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTeido.OutBackColor = System.Drawing.Color.White
        Me.txtTeido.Size = New System.Drawing.Size(164, 22)
        Me.txtTeido.TabIndex = 38
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(244, 402)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 15)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "程度"
        '
        'cmbIshiki
        '
        Me.cmbIshiki.BackColor = System.Drawing.Color.White
        Me.cmbIshiki.FormattingEnabled = True
        Me.cmbIshiki.Items.AddRange(New Object() {"あり", "なし"})
        Me.cmbIshiki.Location = New System.Drawing.Point(137, 399)
        Me.cmbIshiki.Name = "cmbIshiki"
        Me.cmbIshiki.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbIshiki.OutBackColor = System.Drawing.Color.White
        Me.cmbIshiki.Size = New System.Drawing.Size(88, 23)
        Me.cmbIshiki.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 402)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(124, 15)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "初診時の意識障害"
        '
        'txtSyoken
        '
        Me.txtSyoken.BackColor = System.Drawing.Color.White
        Me.txtSyoken.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSyoken.Location = New System.Drawing.Point(36, 318)
        Me.txtSyoken.Multiline = True
        Me.txtSyoken.Name = "txtSyoken"
        Me.txtSyoken.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSyoken.OutBackColor = System.Drawing.Color.White
        Me.txtSyoken.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSyoken.Size = New System.Drawing.Size(796, 75)
        Me.txtSyoken.TabIndex = 34
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 318)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 66)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "検査所見"
        '
        'txtKeika
        '
        Me.txtKeika.BackColor = System.Drawing.Color.White
        Me.txtKeika.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKeika.Location = New System.Drawing.Point(35, 205)
        Me.txtKeika.Multiline = True
        Me.txtKeika.Name = "txtKeika"
        Me.txtKeika.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKeika.OutBackColor = System.Drawing.Color.White
        Me.txtKeika.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKeika.Size = New System.Drawing.Size(796, 107)
        Me.txtKeika.TabIndex = 32
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(5, 205)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 79)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "症状の経過"
        '
        'txtJyusyoDay
        '
        Me.txtJyusyoDay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtJyusyoDay.Location = New System.Drawing.Point(64, 177)
        Me.txtJyusyoDay.Name = "txtJyusyoDay"
        Me.txtJyusyoDay.Size = New System.Drawing.Size(108, 22)
        Me.txtJyusyoDay.TabIndex = 30
        Me.txtJyusyoDay.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 15)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "受傷日"
        '
        'cmbMikomi5
        '
        Me.cmbMikomi5.BackColor = System.Drawing.Color.White
        Me.cmbMikomi5.FormattingEnabled = True
        Me.cmbMikomi5.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi5.Location = New System.Drawing.Point(748, 149)
        Me.cmbMikomi5.Name = "cmbMikomi5"
        Me.cmbMikomi5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi5.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi5.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi5.TabIndex = 28
        '
        'txtEDay5
        '
        Me.txtEDay5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay5.Location = New System.Drawing.Point(634, 149)
        Me.txtEDay5.Name = "txtEDay5"
        Me.txtEDay5.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay5.TabIndex = 27
        Me.txtEDay5.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'cmdByomei5
        '
        Me.cmdByomei5.Location = New System.Drawing.Point(394, 148)
        Me.cmdByomei5.Name = "cmdByomei5"
        Me.cmdByomei5.Size = New System.Drawing.Size(56, 23)
        Me.cmdByomei5.TabIndex = 25
        Me.cmdByomei5.Text = "参照"
        Me.cmdByomei5.UseVisualStyleBackColor = True
        '
        'txtSDay5
        '
        Me.txtSDay5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay5.Location = New System.Drawing.Point(512, 149)
        Me.txtSDay5.Name = "txtSDay5"
        Me.txtSDay5.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay5.TabIndex = 26
        Me.txtSDay5.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei5
        '
        Me.txtByomei5.BackColor = System.Drawing.Color.White
        Me.txtByomei5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei5.Location = New System.Drawing.Point(9, 149)
        Me.txtByomei5.Name = "txtByomei5"
        Me.txtByomei5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei5.OutBackColor = System.Drawing.Color.White
        Me.txtByomei5.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei5.TabIndex = 24
        '
        'cmbMikomi4
        '
        Me.cmbMikomi4.BackColor = System.Drawing.Color.White
        Me.cmbMikomi4.FormattingEnabled = True
        Me.cmbMikomi4.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi4.Location = New System.Drawing.Point(748, 120)
        Me.cmbMikomi4.Name = "cmbMikomi4"
        Me.cmbMikomi4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi4.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi4.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi4.TabIndex = 23
        '
        'txtEDay4
        '
        Me.txtEDay4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay4.Location = New System.Drawing.Point(634, 120)
        Me.txtEDay4.Name = "txtEDay4"
        Me.txtEDay4.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay4.TabIndex = 22
        Me.txtEDay4.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'cmdByomei4
        '
        Me.cmdByomei4.Location = New System.Drawing.Point(394, 119)
        Me.cmdByomei4.Name = "cmdByomei4"
        Me.cmdByomei4.Size = New System.Drawing.Size(56, 23)
        Me.cmdByomei4.TabIndex = 20
        Me.cmdByomei4.Text = "参照"
        Me.cmdByomei4.UseVisualStyleBackColor = True
        '
        'txtSDay4
        '
        Me.txtSDay4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay4.Location = New System.Drawing.Point(512, 120)
        Me.txtSDay4.Name = "txtSDay4"
        Me.txtSDay4.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay4.TabIndex = 21
        Me.txtSDay4.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei4
        '
        Me.txtByomei4.BackColor = System.Drawing.Color.White
        Me.txtByomei4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei4.Location = New System.Drawing.Point(9, 120)
        Me.txtByomei4.Name = "txtByomei4"
        Me.txtByomei4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei4.OutBackColor = System.Drawing.Color.White
        Me.txtByomei4.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei4.TabIndex = 19
        '
        'cmbMikomi3
        '
        Me.cmbMikomi3.BackColor = System.Drawing.Color.White
        Me.cmbMikomi3.FormattingEnabled = True
        Me.cmbMikomi3.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi3.Location = New System.Drawing.Point(748, 92)
        Me.cmbMikomi3.Name = "cmbMikomi3"
        Me.cmbMikomi3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi3.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi3.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi3.TabIndex = 18
        '
        'txtEDay3
        '
        Me.txtEDay3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay3.Location = New System.Drawing.Point(634, 92)
        Me.txtEDay3.Name = "txtEDay3"
        Me.txtEDay3.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay3.TabIndex = 17
        Me.txtEDay3.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'cmdByomei3
        '
        Me.cmdByomei3.Location = New System.Drawing.Point(394, 91)
        Me.cmdByomei3.Name = "cmdByomei3"
        Me.cmdByomei3.Size = New System.Drawing.Size(56, 23)
        Me.cmdByomei3.TabIndex = 15
        Me.cmdByomei3.Text = "参照"
        Me.cmdByomei3.UseVisualStyleBackColor = True
        '
        'txtSDay3
        '
        Me.txtSDay3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay3.Location = New System.Drawing.Point(512, 92)
        Me.txtSDay3.Name = "txtSDay3"
        Me.txtSDay3.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay3.TabIndex = 16
        Me.txtSDay3.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei3
        '
        Me.txtByomei3.BackColor = System.Drawing.Color.White
        Me.txtByomei3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei3.Location = New System.Drawing.Point(9, 92)
        Me.txtByomei3.Name = "txtByomei3"
        Me.txtByomei3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei3.OutBackColor = System.Drawing.Color.White
        Me.txtByomei3.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei3.TabIndex = 14
        '
        'cmbMikomi2
        '
        Me.cmbMikomi2.BackColor = System.Drawing.Color.White
        Me.cmbMikomi2.FormattingEnabled = True
        Me.cmbMikomi2.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi2.Location = New System.Drawing.Point(748, 64)
        Me.cmbMikomi2.Name = "cmbMikomi2"
        Me.cmbMikomi2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi2.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi2.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi2.TabIndex = 13
        '
        'txtEDay2
        '
        Me.txtEDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay2.Location = New System.Drawing.Point(634, 64)
        Me.txtEDay2.Name = "txtEDay2"
        Me.txtEDay2.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay2.TabIndex = 12
        Me.txtEDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'cmdByomei2
        '
        Me.cmdByomei2.Location = New System.Drawing.Point(394, 63)
        Me.cmdByomei2.Name = "cmdByomei2"
        Me.cmdByomei2.Size = New System.Drawing.Size(56, 23)
        Me.cmdByomei2.TabIndex = 10
        Me.cmdByomei2.Text = "参照"
        Me.cmdByomei2.UseVisualStyleBackColor = True
        '
        'txtSDay2
        '
        Me.txtSDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay2.Location = New System.Drawing.Point(512, 64)
        Me.txtSDay2.Name = "txtSDay2"
        Me.txtSDay2.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay2.TabIndex = 11
        Me.txtSDay2.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei2
        '
        Me.txtByomei2.BackColor = System.Drawing.Color.White
        Me.txtByomei2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei2.Location = New System.Drawing.Point(9, 64)
        Me.txtByomei2.Name = "txtByomei2"
        Me.txtByomei2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei2.OutBackColor = System.Drawing.Color.White
        Me.txtByomei2.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei2.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(745, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "見込み"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(631, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 15)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "終了日"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(509, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "開始日"
        '
        'cmbMikomi1
        '
        Me.cmbMikomi1.BackColor = System.Drawing.Color.White
        Me.cmbMikomi1.FormattingEnabled = True
        Me.cmbMikomi1.Items.AddRange(New Object() {"治癒", "治癒見込"})
        Me.cmbMikomi1.Location = New System.Drawing.Point(748, 36)
        Me.cmbMikomi1.Name = "cmbMikomi1"
        Me.cmbMikomi1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbMikomi1.OutBackColor = System.Drawing.Color.White
        Me.cmbMikomi1.Size = New System.Drawing.Size(83, 23)
        Me.cmbMikomi1.TabIndex = 8
        '
        'txtEDay1
        '
        Me.txtEDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtEDay1.Location = New System.Drawing.Point(634, 36)
        Me.txtEDay1.Name = "txtEDay1"
        Me.txtEDay1.Size = New System.Drawing.Size(108, 22)
        Me.txtEDay1.TabIndex = 6
        Me.txtEDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'cmdByomei1
        '
        Me.cmdByomei1.Location = New System.Drawing.Point(394, 35)
        Me.cmdByomei1.Name = "cmdByomei1"
        Me.cmdByomei1.Size = New System.Drawing.Size(56, 23)
        Me.cmdByomei1.TabIndex = 2
        Me.cmdByomei1.Text = "参照"
        Me.cmdByomei1.UseVisualStyleBackColor = True
        '
        'txtSDay1
        '
        Me.txtSDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtSDay1.Location = New System.Drawing.Point(512, 36)
        Me.txtSDay1.Name = "txtSDay1"
        Me.txtSDay1.Size = New System.Drawing.Size(108, 22)
        Me.txtSDay1.TabIndex = 4
        Me.txtSDay1.Value = New Date(2012, 7, 24, 16, 26, 2, 456)
        '
        'txtByomei1
        '
        Me.txtByomei1.BackColor = System.Drawing.Color.White
        Me.txtByomei1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtByomei1.Location = New System.Drawing.Point(9, 36)
        Me.txtByomei1.Name = "txtByomei1"
        Me.txtByomei1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtByomei1.OutBackColor = System.Drawing.Color.White
        Me.txtByomei1.Size = New System.Drawing.Size(379, 22)
        Me.txtByomei1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "傷病名"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(859, 288)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(81, 42)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(859, 382)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(81, 42)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'chkPreview
        '
        Me.chkPreview.AutoSize = True
        Me.chkPreview.Location = New System.Drawing.Point(859, 362)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(81, 19)
        Me.chkPreview.TabIndex = 6
        Me.chkPreview.Text = "プレビュー"
        Me.chkPreview.UseVisualStyleBackColor = True
        '
        'XlsReportCtrl1
        '
        Me.XlsReportCtrl1.BackColor = System.Drawing.SystemColors.Window
        Me.XlsReportCtrl1.CtrlMode = VBReport.XlsReportCtrl.xlCtrlMode.xlViewMode
        Me.XlsReportCtrl1.Location = New System.Drawing.Point(855, 119)
        Me.XlsReportCtrl1.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.XlsReportCtrl1.Name = "XlsReportCtrl1"
        Me.XlsReportCtrl1.Size = New System.Drawing.Size(71, 32)
        Me.XlsReportCtrl1.TabIndex = 23
        Me.XlsReportCtrl1.TempPath = ""
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(859, 458)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(81, 42)
        Me.cmdClear.TabIndex = 24
        Me.cmdClear.Text = "クリア(&C)"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdORCAByomei
        '
        Me.cmdORCAByomei.Location = New System.Drawing.Point(453, 35)
        Me.cmdORCAByomei.Name = "cmdORCAByomei"
        Me.cmdORCAByomei.Size = New System.Drawing.Size(56, 51)
        Me.cmdORCAByomei.TabIndex = 82
        Me.cmdORCAByomei.Text = "ORCA参照"
        Me.cmdORCAByomei.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 722)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.XlsReportCtrl1)
        Me.Controls.Add(Me.chkPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "診断書作成  自賠責"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
