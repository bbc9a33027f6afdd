Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gb並び順 = New System.Windows.Forms.GroupBox()
        Me.rb五十音順 = New System.Windows.Forms.RadioButton()
        Me.rb注釈順 = New System.Windows.Forms.RadioButton()
        Me.rb使用頻度 = New System.Windows.Forms.RadioButton()
        Me.txt検索文字 = New System.Windows.Forms.TextBox()
        Me.btn検索 = New System.Windows.Forms.Button()
        Me.dgv住所一覧 = New System.Windows.Forms.DataGridView()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.一覧用注釈 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmb大分類 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb小分類 = New System.Windows.Forms.ComboBox()
        Me.btn新規登録 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtメール = New System.Windows.Forms.TextBox()
        Me.txt敬称 = New System.Windows.Forms.TextBox()
        Me.txt担当者 = New System.Windows.Forms.TextBox()
        Me.txt住所２ = New System.Windows.Forms.TextBox()
        Me.txt住所１ = New System.Windows.Forms.TextBox()
        Me.txt郵便 = New System.Windows.Forms.MaskedTextBox()
        Me.txt名称 = New System.Windows.Forms.TextBox()
        Me.txtカナ = New System.Windows.Forms.TextBox()
        Me.btn更新 = New System.Windows.Forms.Button()
        Me.tp名簿 = New System.Windows.Forms.TabControl()
        Me.tp詳細 = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt差出人番号 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk更新許可 = New System.Windows.Forms.CheckBox()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.txtFAX番号 = New System.Windows.Forms.TextBox()
        Me.txt携帯番号 = New System.Windows.Forms.TextBox()
        Me.txt電話番号 = New System.Windows.Forms.TextBox()
        Me.cmb詳細小分類 = New System.Windows.Forms.ComboBox()
        Me.cmb詳細中分類 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmb詳細大分類 = New System.Windows.Forms.ComboBox()
        Me.btn日付 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtメモ = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt一覧用注釈 = New System.Windows.Forms.TextBox()
        Me.txt検索用文字列 = New System.Windows.Forms.TextBox()
        Me.chk無効 = New System.Windows.Forms.CheckBox()
        Me.tp印刷 = New System.Windows.Forms.TabPage()
        Me.cmb差出人 = New System.Windows.Forms.ComboBox()
        Me.btnメモ引用 = New System.Windows.Forms.Button()
        Me.btnメモ登録 = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt備考１ = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txt備考２ = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt発送先 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnプレビュー = New System.Windows.Forms.Button()
        Me.dgvエクセルリスト = New System.Windows.Forms.DataGridView()
        Me.コード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.名称エクセル = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.エクセルファイル = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.無効 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt印刷用メモ = New System.Windows.Forms.TextBox()
        Me.tpマルチ印刷 = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtラベル備考１ = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtラベル備考２ = New System.Windows.Forms.TextBox()
        Me.btnラベルプレビュー = New System.Windows.Forms.Button()
        Me.dgvラベル印刷用ファイル = New System.Windows.Forms.DataGridView()
        Me.ラベルコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ラベル名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ラベルエクセルファイル = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ラベル列 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ラベル行 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv用紙 = New System.Windows.Forms.DataGridView()
        Me.tpメール = New System.Windows.Forms.TabPage()
        Me.cmbメール送信者 = New System.Windows.Forms.ComboBox()
        Me.txtメールNo = New System.Windows.Forms.TextBox()
        Me.btnメールメモ引用 = New System.Windows.Forms.Button()
        Me.btnメールメモ登録 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt送信状態 = New System.Windows.Forms.TextBox()
        Me.txt送信者メールアドレス = New System.Windows.Forms.TextBox()
        Me.txt宛先メールアドレス = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtメール件名 = New System.Windows.Forms.TextBox()
        Me.btnメール送信 = New System.Windows.Forms.Button()
        Me.txtメール本文 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtメール宛先 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblゴミ箱 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷用エクセル登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.無効データの表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.定型文編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プリンタ設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.インポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.エクスポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.メール設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.データベース設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.認証コード設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmb中分類 = New System.Windows.Forms.ComboBox()
        Me.txt無効データ表示 = New System.Windows.Forms.TextBox()
        Me.txt件数 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnクリア = New System.Windows.Forms.Button()
        Me.btn再表示 = New System.Windows.Forms.Button()
        Me.gb並び順.SuspendLayout()
        CType(Me.dgv住所一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp名簿.SuspendLayout()
        Me.tp詳細.SuspendLayout()
        Me.tp印刷.SuspendLayout()
        CType(Me.dgvエクセルリスト, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpマルチ印刷.SuspendLayout()
        CType(Me.dgvラベル印刷用ファイル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv用紙, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpメール.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gb並び順
        '
        Me.gb並び順.Controls.Add(Me.rb五十音順)
        Me.gb並び順.Controls.Add(Me.rb注釈順)
        Me.gb並び順.Controls.Add(Me.rb使用頻度)
        Me.gb並び順.Location = New System.Drawing.Point(15, 38)
        Me.gb並び順.Name = "gb並び順"
        Me.gb並び順.Size = New System.Drawing.Size(226, 38)
        Me.gb並び順.TabIndex = 1
        Me.gb並び順.TabStop = False
        Me.gb並び順.Text = "並び順"
        '
        'rb五十音順
        '
        Me.rb五十音順.AutoSize = True
        Me.rb五十音順.Location = New System.Drawing.Point(83, 16)
        Me.rb五十音順.Name = "rb五十音順"
        Me.rb五十音順.Size = New System.Drawing.Size(71, 16)
        Me.rb五十音順.TabIndex = 3
        Me.rb五十音順.Text = "五十音順"
        Me.rb五十音順.UseVisualStyleBackColor = True
        '
        'rb注釈順
        '
        Me.rb注釈順.AutoSize = True
        Me.rb注釈順.Location = New System.Drawing.Point(160, 16)
        Me.rb注釈順.Name = "rb注釈順"
        Me.rb注釈順.Size = New System.Drawing.Size(59, 16)
        Me.rb注釈順.TabIndex = 4
        Me.rb注釈順.Text = "注釈順"
        Me.rb注釈順.UseVisualStyleBackColor = True
        '
        'rb使用頻度
        '
        Me.rb使用頻度.AutoSize = True
        Me.rb使用頻度.Checked = True
        Me.rb使用頻度.Location = New System.Drawing.Point(6, 16)
        Me.rb使用頻度.Name = "rb使用頻度"
        Me.rb使用頻度.Size = New System.Drawing.Size(71, 16)
        Me.rb使用頻度.TabIndex = 2
        Me.rb使用頻度.TabStop = True
        Me.rb使用頻度.Text = "使用頻度"
        Me.rb使用頻度.UseVisualStyleBackColor = True
        '
        'txt検索文字
        '
        Me.txt検索文字.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt検索文字.Location = New System.Drawing.Point(19, 91)
        Me.txt検索文字.Name = "txt検索文字"
        Me.txt検索文字.Size = New System.Drawing.Size(138, 19)
        Me.txt検索文字.TabIndex = 0
        '
        'btn検索
        '
        Me.btn検索.Location = New System.Drawing.Point(163, 89)
        Me.btn検索.Name = "btn検索"
        Me.btn検索.Size = New System.Drawing.Size(75, 23)
        Me.btn検索.TabIndex = 1
        Me.btn検索.Text = "検索"
        Me.btn検索.UseVisualStyleBackColor = True
        '
        'dgv住所一覧
        '
        Me.dgv住所一覧.AllowDrop = True
        Me.dgv住所一覧.AllowUserToAddRows = False
        Me.dgv住所一覧.AllowUserToDeleteRows = False
        Me.dgv住所一覧.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv住所一覧.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.一覧用注釈, Me.名称})
        Me.dgv住所一覧.Location = New System.Drawing.Point(16, 130)
        Me.dgv住所一覧.Name = "dgv住所一覧"
        Me.dgv住所一覧.ReadOnly = True
        Me.dgv住所一覧.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgv住所一覧.RowHeadersVisible = False
        Me.dgv住所一覧.RowTemplate.Height = 21
        Me.dgv住所一覧.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv住所一覧.Size = New System.Drawing.Size(279, 529)
        Me.dgv住所一覧.TabIndex = 999
        '
        'No
        '
        Me.No.DataPropertyName = "No"
        Me.No.HeaderText = "No"
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Visible = False
        Me.No.Width = 40
        '
        '一覧用注釈
        '
        Me.一覧用注釈.DataPropertyName = "一覧用注釈"
        Me.一覧用注釈.HeaderText = "注釈"
        Me.一覧用注釈.Name = "一覧用注釈"
        Me.一覧用注釈.ReadOnly = True
        Me.一覧用注釈.Width = 60
        '
        '名称
        '
        Me.名称.DataPropertyName = "名称"
        Me.名称.HeaderText = "名称"
        Me.名称.Name = "名称"
        Me.名称.ReadOnly = True
        Me.名称.Width = 200
        '
        'cmb大分類
        '
        Me.cmb大分類.FormattingEnabled = True
        Me.cmb大分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb大分類.Location = New System.Drawing.Point(304, 45)
        Me.cmb大分類.Name = "cmb大分類"
        Me.cmb大分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb大分類.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(257, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "大分類"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "中分類"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "小分類"
        '
        'cmb小分類
        '
        Me.cmb小分類.FormattingEnabled = True
        Me.cmb小分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb小分類.Location = New System.Drawing.Point(304, 97)
        Me.cmb小分類.MaxDropDownItems = 20
        Me.cmb小分類.Name = "cmb小分類"
        Me.cmb小分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb小分類.TabIndex = 7
        '
        'btn新規登録
        '
        Me.btn新規登録.Location = New System.Drawing.Point(409, 74)
        Me.btn新規登録.Name = "btn新規登録"
        Me.btn新規登録.Size = New System.Drawing.Size(115, 28)
        Me.btn新規登録.TabIndex = 8
        Me.btn新規登録.Text = "新規データ"
        Me.btn新規登録.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(26, 275)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 12)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "メール"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(175, 225)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 12)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "FAX"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 250)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "携帯番号"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 225)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "電話番号"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(221, 195)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "敬称"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 195)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "担当者"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 12)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "住所２"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 12)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "住所１"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(46, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "〒"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "名称"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(39, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 12)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "カナ"
        '
        'txtメール
        '
        Me.txtメール.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtメール.Location = New System.Drawing.Point(69, 272)
        Me.txtメール.MaxLength = 100
        Me.txtメール.Name = "txtメール"
        Me.txtメール.Size = New System.Drawing.Size(235, 19)
        Me.txtメール.TabIndex = 87
        '
        'txt敬称
        '
        Me.txt敬称.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt敬称.Location = New System.Drawing.Point(252, 192)
        Me.txt敬称.MaxLength = 10
        Me.txt敬称.Name = "txt敬称"
        Me.txt敬称.Size = New System.Drawing.Size(52, 19)
        Me.txt敬称.TabIndex = 83
        '
        'txt担当者
        '
        Me.txt担当者.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt担当者.Location = New System.Drawing.Point(69, 192)
        Me.txt担当者.MaxLength = 50
        Me.txt担当者.Name = "txt担当者"
        Me.txt担当者.Size = New System.Drawing.Size(142, 19)
        Me.txt担当者.TabIndex = 82
        '
        'txt住所２
        '
        Me.txt住所２.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt住所２.Location = New System.Drawing.Point(69, 167)
        Me.txt住所２.MaxLength = 50
        Me.txt住所２.Name = "txt住所２"
        Me.txt住所２.Size = New System.Drawing.Size(235, 19)
        Me.txt住所２.TabIndex = 81
        '
        'txt住所１
        '
        Me.txt住所１.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt住所１.Location = New System.Drawing.Point(69, 142)
        Me.txt住所１.MaxLength = 50
        Me.txt住所１.Name = "txt住所１"
        Me.txt住所１.Size = New System.Drawing.Size(235, 19)
        Me.txt住所１.TabIndex = 80
        '
        'txt郵便
        '
        Me.txt郵便.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt郵便.Location = New System.Drawing.Point(69, 117)
        Me.txt郵便.Mask = "000-0000"
        Me.txt郵便.Name = "txt郵便"
        Me.txt郵便.Size = New System.Drawing.Size(76, 19)
        Me.txt郵便.TabIndex = 79
        '
        'txt名称
        '
        Me.txt名称.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt名称.Location = New System.Drawing.Point(69, 89)
        Me.txt名称.MaxLength = 50
        Me.txt名称.Name = "txt名称"
        Me.txt名称.Size = New System.Drawing.Size(235, 19)
        Me.txt名称.TabIndex = 78
        '
        'txtカナ
        '
        Me.txtカナ.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtカナ.Location = New System.Drawing.Point(69, 64)
        Me.txtカナ.MaxLength = 50
        Me.txtカナ.Name = "txtカナ"
        Me.txtカナ.Size = New System.Drawing.Size(235, 19)
        Me.txtカナ.TabIndex = 77
        '
        'btn更新
        '
        Me.btn更新.Enabled = False
        Me.btn更新.Location = New System.Drawing.Point(215, 475)
        Me.btn更新.Name = "btn更新"
        Me.btn更新.Size = New System.Drawing.Size(106, 23)
        Me.btn更新.TabIndex = 100
        Me.btn更新.Text = "このデータを更新"
        Me.btn更新.UseVisualStyleBackColor = True
        '
        'tp名簿
        '
        Me.tp名簿.Controls.Add(Me.tp詳細)
        Me.tp名簿.Controls.Add(Me.tp印刷)
        Me.tp名簿.Controls.Add(Me.tpマルチ印刷)
        Me.tp名簿.Controls.Add(Me.tpメール)
        Me.tp名簿.Location = New System.Drawing.Point(309, 130)
        Me.tp名簿.Name = "tp名簿"
        Me.tp名簿.SelectedIndex = 0
        Me.tp名簿.Size = New System.Drawing.Size(346, 529)
        Me.tp名簿.TabIndex = 63
        Me.tp名簿.Tag = ""
        '
        'tp詳細
        '
        Me.tp詳細.Controls.Add(Me.Label35)
        Me.tp詳細.Controls.Add(Me.txt差出人番号)
        Me.tp詳細.Controls.Add(Me.Label1)
        Me.tp詳細.Controls.Add(Me.chk更新許可)
        Me.tp詳細.Controls.Add(Me.txtNo)
        Me.tp詳細.Controls.Add(Me.txtFAX番号)
        Me.tp詳細.Controls.Add(Me.txt携帯番号)
        Me.tp詳細.Controls.Add(Me.txt電話番号)
        Me.tp詳細.Controls.Add(Me.cmb詳細小分類)
        Me.tp詳細.Controls.Add(Me.cmb詳細中分類)
        Me.tp詳細.Controls.Add(Me.Label21)
        Me.tp詳細.Controls.Add(Me.Label22)
        Me.tp詳細.Controls.Add(Me.Label23)
        Me.tp詳細.Controls.Add(Me.cmb詳細大分類)
        Me.tp詳細.Controls.Add(Me.btn日付)
        Me.tp詳細.Controls.Add(Me.Label18)
        Me.tp詳細.Controls.Add(Me.txtメモ)
        Me.tp詳細.Controls.Add(Me.Label17)
        Me.tp詳細.Controls.Add(Me.Label16)
        Me.tp詳細.Controls.Add(Me.txt一覧用注釈)
        Me.tp詳細.Controls.Add(Me.txt検索用文字列)
        Me.tp詳細.Controls.Add(Me.chk無効)
        Me.tp詳細.Controls.Add(Me.Label15)
        Me.tp詳細.Controls.Add(Me.btn更新)
        Me.tp詳細.Controls.Add(Me.Label14)
        Me.tp詳細.Controls.Add(Me.txtカナ)
        Me.tp詳細.Controls.Add(Me.Label13)
        Me.tp詳細.Controls.Add(Me.txt名称)
        Me.tp詳細.Controls.Add(Me.Label12)
        Me.tp詳細.Controls.Add(Me.txt郵便)
        Me.tp詳細.Controls.Add(Me.Label11)
        Me.tp詳細.Controls.Add(Me.txt住所１)
        Me.tp詳細.Controls.Add(Me.Label10)
        Me.tp詳細.Controls.Add(Me.txt住所２)
        Me.tp詳細.Controls.Add(Me.Label9)
        Me.tp詳細.Controls.Add(Me.txt担当者)
        Me.tp詳細.Controls.Add(Me.Label8)
        Me.tp詳細.Controls.Add(Me.txt敬称)
        Me.tp詳細.Controls.Add(Me.Label7)
        Me.tp詳細.Controls.Add(Me.Label6)
        Me.tp詳細.Controls.Add(Me.Label5)
        Me.tp詳細.Controls.Add(Me.txtメール)
        Me.tp詳細.Location = New System.Drawing.Point(4, 21)
        Me.tp詳細.Name = "tp詳細"
        Me.tp詳細.Padding = New System.Windows.Forms.Padding(3)
        Me.tp詳細.Size = New System.Drawing.Size(338, 504)
        Me.tp詳細.TabIndex = 0
        Me.tp詳細.Text = "詳細"
        Me.tp詳細.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(159, 325)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 106
        Me.Label35.Text = "差出人番号"
        '
        'txt差出人番号
        '
        Me.txt差出人番号.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt差出人番号.Location = New System.Drawing.Point(228, 322)
        Me.txt差出人番号.MaxLength = 5
        Me.txt差出人番号.Name = "txt差出人番号"
        Me.txt差出人番号.Size = New System.Drawing.Size(76, 19)
        Me.txt差出人番号.TabIndex = 90
        Me.txt差出人番号.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(226, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 12)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "No."
        '
        'chk更新許可
        '
        Me.chk更新許可.AutoSize = True
        Me.chk更新許可.Location = New System.Drawing.Point(130, 479)
        Me.chk更新許可.Name = "chk更新許可"
        Me.chk更新許可.Size = New System.Drawing.Size(72, 16)
        Me.chk更新許可.TabIndex = 93
        Me.chk更新許可.Text = "更新許可"
        Me.chk更新許可.UseVisualStyleBackColor = True
        '
        'txtNo
        '
        Me.txtNo.Location = New System.Drawing.Point(250, 7)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(54, 19)
        Me.txtNo.TabIndex = 103
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFAX番号
        '
        Me.txtFAX番号.Location = New System.Drawing.Point(204, 222)
        Me.txtFAX番号.MaxLength = 14
        Me.txtFAX番号.Name = "txtFAX番号"
        Me.txtFAX番号.Size = New System.Drawing.Size(100, 19)
        Me.txtFAX番号.TabIndex = 85
        '
        'txt携帯番号
        '
        Me.txt携帯番号.Location = New System.Drawing.Point(69, 247)
        Me.txt携帯番号.MaxLength = 14
        Me.txt携帯番号.Name = "txt携帯番号"
        Me.txt携帯番号.Size = New System.Drawing.Size(100, 19)
        Me.txt携帯番号.TabIndex = 86
        '
        'txt電話番号
        '
        Me.txt電話番号.Location = New System.Drawing.Point(69, 222)
        Me.txt電話番号.MaxLength = 14
        Me.txt電話番号.Name = "txt電話番号"
        Me.txt電話番号.Size = New System.Drawing.Size(100, 19)
        Me.txt電話番号.TabIndex = 84
        '
        'cmb詳細小分類
        '
        Me.cmb詳細小分類.FormattingEnabled = True
        Me.cmb詳細小分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb詳細小分類.Location = New System.Drawing.Point(216, 32)
        Me.cmb詳細小分類.MaxLength = 10
        Me.cmb詳細小分類.Name = "cmb詳細小分類"
        Me.cmb詳細小分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb詳細小分類.TabIndex = 76
        '
        'cmb詳細中分類
        '
        Me.cmb詳細中分類.FormattingEnabled = True
        Me.cmb詳細中分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb詳細中分類.Location = New System.Drawing.Point(69, 32)
        Me.cmb詳細中分類.MaxLength = 10
        Me.cmb詳細中分類.Name = "cmb詳細中分類"
        Me.cmb詳細中分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb詳細中分類.TabIndex = 75
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(169, 35)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "小分類"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 73
        Me.Label22.Text = "中分類"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(22, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 72
        Me.Label23.Text = "大分類"
        '
        'cmb詳細大分類
        '
        Me.cmb詳細大分類.FormattingEnabled = True
        Me.cmb詳細大分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb詳細大分類.Location = New System.Drawing.Point(69, 6)
        Me.cmb詳細大分類.MaxLength = 10
        Me.cmb詳細大分類.Name = "cmb詳細大分類"
        Me.cmb詳細大分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb詳細大分類.TabIndex = 71
        '
        'btn日付
        '
        Me.btn日付.Location = New System.Drawing.Point(28, 446)
        Me.btn日付.Name = "btn日付"
        Me.btn日付.Size = New System.Drawing.Size(43, 23)
        Me.btn日付.TabIndex = 101
        Me.btn日付.Text = "日付"
        Me.btn日付.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(41, 350)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 12)
        Me.Label18.TabIndex = 69
        Me.Label18.Text = "メモ"
        '
        'txtメモ
        '
        Me.txtメモ.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtメモ.Location = New System.Drawing.Point(69, 347)
        Me.txtメモ.Multiline = True
        Me.txtメモ.Name = "txtメモ"
        Me.txtメモ.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtメモ.Size = New System.Drawing.Size(252, 122)
        Me.txtメモ.TabIndex = 91
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 325)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 67
        Me.Label17.Text = "一覧注釈"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 300)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "検索文字"
        '
        'txt一覧用注釈
        '
        Me.txt一覧用注釈.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt一覧用注釈.Location = New System.Drawing.Point(69, 322)
        Me.txt一覧用注釈.MaxLength = 10
        Me.txt一覧用注釈.Name = "txt一覧用注釈"
        Me.txt一覧用注釈.Size = New System.Drawing.Size(76, 19)
        Me.txt一覧用注釈.TabIndex = 89
        '
        'txt検索用文字列
        '
        Me.txt検索用文字列.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt検索用文字列.Location = New System.Drawing.Point(69, 297)
        Me.txt検索用文字列.MaxLength = 50
        Me.txt検索用文字列.Name = "txt検索用文字列"
        Me.txt検索用文字列.Size = New System.Drawing.Size(235, 19)
        Me.txt検索用文字列.TabIndex = 88
        '
        'chk無効
        '
        Me.chk無効.AutoSize = True
        Me.chk無効.Location = New System.Drawing.Point(28, 479)
        Me.chk無効.Name = "chk無効"
        Me.chk無効.Size = New System.Drawing.Size(48, 16)
        Me.chk無効.TabIndex = 101
        Me.chk無効.Tag = "このデータを無効にします"
        Me.chk無効.Text = "無効"
        Me.chk無効.UseVisualStyleBackColor = True
        '
        'tp印刷
        '
        Me.tp印刷.Controls.Add(Me.cmb差出人)
        Me.tp印刷.Controls.Add(Me.btnメモ引用)
        Me.tp印刷.Controls.Add(Me.btnメモ登録)
        Me.tp印刷.Controls.Add(Me.Label31)
        Me.tp印刷.Controls.Add(Me.txt備考１)
        Me.tp印刷.Controls.Add(Me.Label32)
        Me.tp印刷.Controls.Add(Me.txt備考２)
        Me.tp印刷.Controls.Add(Me.Label25)
        Me.tp印刷.Controls.Add(Me.txt発送先)
        Me.tp印刷.Controls.Add(Me.Label20)
        Me.tp印刷.Controls.Add(Me.btnプレビュー)
        Me.tp印刷.Controls.Add(Me.dgvエクセルリスト)
        Me.tp印刷.Controls.Add(Me.Label19)
        Me.tp印刷.Controls.Add(Me.txt印刷用メモ)
        Me.tp印刷.Location = New System.Drawing.Point(4, 21)
        Me.tp印刷.Name = "tp印刷"
        Me.tp印刷.Padding = New System.Windows.Forms.Padding(3)
        Me.tp印刷.Size = New System.Drawing.Size(338, 504)
        Me.tp印刷.TabIndex = 1
        Me.tp印刷.Text = "単票印刷"
        Me.tp印刷.UseVisualStyleBackColor = True
        '
        'cmb差出人
        '
        Me.cmb差出人.AllowDrop = True
        Me.cmb差出人.BackColor = System.Drawing.Color.Gray
        Me.cmb差出人.ForeColor = System.Drawing.Color.White
        Me.cmb差出人.FormattingEnabled = True
        Me.cmb差出人.Location = New System.Drawing.Point(55, 291)
        Me.cmb差出人.Name = "cmb差出人"
        Me.cmb差出人.Size = New System.Drawing.Size(130, 20)
        Me.cmb差出人.TabIndex = 202
        '
        'btnメモ引用
        '
        Me.btnメモ引用.Location = New System.Drawing.Point(92, 324)
        Me.btnメモ引用.Name = "btnメモ引用"
        Me.btnメモ引用.Size = New System.Drawing.Size(55, 21)
        Me.btnメモ引用.TabIndex = 24
        Me.btnメモ引用.Text = "メモ引用"
        Me.btnメモ引用.UseVisualStyleBackColor = True
        '
        'btnメモ登録
        '
        Me.btnメモ登録.Location = New System.Drawing.Point(168, 324)
        Me.btnメモ登録.Name = "btnメモ登録"
        Me.btnメモ登録.Size = New System.Drawing.Size(55, 21)
        Me.btnメモ登録.TabIndex = 23
        Me.btnメモ登録.Text = "メモ登録"
        Me.btnメモ登録.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(202, 269)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 12)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "備考１"
        '
        'txt備考１
        '
        Me.txt備考１.AllowDrop = True
        Me.txt備考１.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txt備考１.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt備考１.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt備考１.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt備考１.Location = New System.Drawing.Point(241, 266)
        Me.txt備考１.Name = "txt備考１"
        Me.txt備考１.Size = New System.Drawing.Size(89, 19)
        Me.txt備考１.TabIndex = 203
        Me.txt備考１.Tag = "発送先をドラッグドロップします"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(202, 294)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 12)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "備考２"
        '
        'txt備考２
        '
        Me.txt備考２.AllowDrop = True
        Me.txt備考２.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txt備考２.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt備考２.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt備考２.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt備考２.Location = New System.Drawing.Point(241, 291)
        Me.txt備考２.Name = "txt備考２"
        Me.txt備考２.Size = New System.Drawing.Size(89, 19)
        Me.txt備考２.TabIndex = 204
        Me.txt備考２.Tag = "差出人をドラッグドロップします"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 268)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 17
        Me.Label25.Text = "宛先"
        '
        'txt発送先
        '
        Me.txt発送先.AllowDrop = True
        Me.txt発送先.BackColor = System.Drawing.Color.Gray
        Me.txt発送先.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt発送先.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt発送先.ForeColor = System.Drawing.Color.White
        Me.txt発送先.Location = New System.Drawing.Point(55, 264)
        Me.txt発送先.Name = "txt発送先"
        Me.txt発送先.ReadOnly = True
        Me.txt発送先.Size = New System.Drawing.Size(130, 19)
        Me.txt発送先.TabIndex = 201
        Me.txt発送先.Tag = "住所録からドラッグドロップ"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 293)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "差出人"
        '
        'btnプレビュー
        '
        Me.btnプレビュー.Location = New System.Drawing.Point(241, 316)
        Me.btnプレビュー.Name = "btnプレビュー"
        Me.btnプレビュー.Size = New System.Drawing.Size(89, 23)
        Me.btnプレビュー.TabIndex = 210
        Me.btnプレビュー.Text = "印刷(ﾌﾟﾚﾋﾞｭｰ)"
        Me.btnプレビュー.UseVisualStyleBackColor = True
        '
        'dgvエクセルリスト
        '
        Me.dgvエクセルリスト.AllowUserToAddRows = False
        Me.dgvエクセルリスト.AllowUserToDeleteRows = False
        Me.dgvエクセルリスト.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvエクセルリスト.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.コード, Me.名称エクセル, Me.エクセルファイル, Me.無効})
        Me.dgvエクセルリスト.Location = New System.Drawing.Point(6, 6)
        Me.dgvエクセルリスト.Name = "dgvエクセルリスト"
        Me.dgvエクセルリスト.ReadOnly = True
        Me.dgvエクセルリスト.RowHeadersVisible = False
        Me.dgvエクセルリスト.RowTemplate.Height = 21
        Me.dgvエクセルリスト.Size = New System.Drawing.Size(326, 249)
        Me.dgvエクセルリスト.TabIndex = 200
        '
        'コード
        '
        Me.コード.DataPropertyName = "コード"
        Me.コード.HeaderText = "コード"
        Me.コード.Name = "コード"
        Me.コード.ReadOnly = True
        Me.コード.Width = 45
        '
        '名称エクセル
        '
        Me.名称エクセル.DataPropertyName = "名称"
        Me.名称エクセル.HeaderText = "名称"
        Me.名称エクセル.Name = "名称エクセル"
        Me.名称エクセル.ReadOnly = True
        Me.名称エクセル.Width = 265
        '
        'エクセルファイル
        '
        Me.エクセルファイル.DataPropertyName = "エクセルファイル"
        Me.エクセルファイル.HeaderText = "エクセルファイル"
        Me.エクセルファイル.Name = "エクセルファイル"
        Me.エクセルファイル.ReadOnly = True
        Me.エクセルファイル.Visible = False
        '
        '無効
        '
        Me.無効.DataPropertyName = "無効"
        Me.無効.HeaderText = "無効"
        Me.無効.Name = "無効"
        Me.無効.ReadOnly = True
        Me.無効.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 328)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 12)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "印刷用メモ"
        '
        'txt印刷用メモ
        '
        Me.txt印刷用メモ.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt印刷用メモ.Location = New System.Drawing.Point(6, 343)
        Me.txt印刷用メモ.Multiline = True
        Me.txt印刷用メモ.Name = "txt印刷用メモ"
        Me.txt印刷用メモ.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt印刷用メモ.Size = New System.Drawing.Size(326, 155)
        Me.txt印刷用メモ.TabIndex = 205
        '
        'tpマルチ印刷
        '
        Me.tpマルチ印刷.Controls.Add(Me.Label33)
        Me.tpマルチ印刷.Controls.Add(Me.txtラベル備考１)
        Me.tpマルチ印刷.Controls.Add(Me.Label34)
        Me.tpマルチ印刷.Controls.Add(Me.txtラベル備考２)
        Me.tpマルチ印刷.Controls.Add(Me.btnラベルプレビュー)
        Me.tpマルチ印刷.Controls.Add(Me.dgvラベル印刷用ファイル)
        Me.tpマルチ印刷.Controls.Add(Me.dgv用紙)
        Me.tpマルチ印刷.Location = New System.Drawing.Point(4, 21)
        Me.tpマルチ印刷.Name = "tpマルチ印刷"
        Me.tpマルチ印刷.Padding = New System.Windows.Forms.Padding(3)
        Me.tpマルチ印刷.Size = New System.Drawing.Size(338, 504)
        Me.tpマルチ印刷.TabIndex = 2
        Me.tpマルチ印刷.Text = "ﾗﾍﾞﾙ印刷"
        Me.tpマルチ印刷.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 154)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(37, 12)
        Me.Label33.TabIndex = 25
        Me.Label33.Text = "備考１"
        '
        'txtラベル備考１
        '
        Me.txtラベル備考１.AllowDrop = True
        Me.txtラベル備考１.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtラベル備考１.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtラベル備考１.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtラベル備考１.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtラベル備考１.Location = New System.Drawing.Point(43, 150)
        Me.txtラベル備考１.Name = "txtラベル備考１"
        Me.txtラベル備考１.Size = New System.Drawing.Size(69, 19)
        Me.txtラベル備考１.TabIndex = 301
        Me.txtラベル備考１.Tag = "発送先をドラッグドロップします"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(123, 154)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 12)
        Me.Label34.TabIndex = 23
        Me.Label34.Text = "備考２"
        '
        'txtラベル備考２
        '
        Me.txtラベル備考２.AllowDrop = True
        Me.txtラベル備考２.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtラベル備考２.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtラベル備考２.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtラベル備考２.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtラベル備考２.Location = New System.Drawing.Point(164, 150)
        Me.txtラベル備考２.Name = "txtラベル備考２"
        Me.txtラベル備考２.Size = New System.Drawing.Size(73, 19)
        Me.txtラベル備考２.TabIndex = 302
        Me.txtラベル備考２.Tag = "差出人をドラッグドロップします"
        '
        'btnラベルプレビュー
        '
        Me.btnラベルプレビュー.Location = New System.Drawing.Point(246, 148)
        Me.btnラベルプレビュー.Name = "btnラベルプレビュー"
        Me.btnラベルプレビュー.Size = New System.Drawing.Size(86, 23)
        Me.btnラベルプレビュー.TabIndex = 310
        Me.btnラベルプレビュー.Text = "印刷(ﾌﾟﾚﾋﾞｭｰ)"
        Me.btnラベルプレビュー.UseVisualStyleBackColor = True
        '
        'dgvラベル印刷用ファイル
        '
        Me.dgvラベル印刷用ファイル.AllowUserToAddRows = False
        Me.dgvラベル印刷用ファイル.AllowUserToDeleteRows = False
        Me.dgvラベル印刷用ファイル.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvラベル印刷用ファイル.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ラベルコード, Me.ラベル名称, Me.ラベルエクセルファイル, Me.ラベル列, Me.ラベル行})
        Me.dgvラベル印刷用ファイル.Location = New System.Drawing.Point(6, 6)
        Me.dgvラベル印刷用ファイル.Name = "dgvラベル印刷用ファイル"
        Me.dgvラベル印刷用ファイル.ReadOnly = True
        Me.dgvラベル印刷用ファイル.RowHeadersVisible = False
        Me.dgvラベル印刷用ファイル.RowTemplate.Height = 21
        Me.dgvラベル印刷用ファイル.Size = New System.Drawing.Size(326, 135)
        Me.dgvラベル印刷用ファイル.TabIndex = 300
        '
        'ラベルコード
        '
        Me.ラベルコード.DataPropertyName = "コード"
        Me.ラベルコード.HeaderText = "コード"
        Me.ラベルコード.Name = "ラベルコード"
        Me.ラベルコード.ReadOnly = True
        Me.ラベルコード.Width = 45
        '
        'ラベル名称
        '
        Me.ラベル名称.DataPropertyName = "名称"
        Me.ラベル名称.HeaderText = "名称"
        Me.ラベル名称.Name = "ラベル名称"
        Me.ラベル名称.ReadOnly = True
        Me.ラベル名称.Width = 228
        '
        'ラベルエクセルファイル
        '
        Me.ラベルエクセルファイル.DataPropertyName = "エクセルファイル"
        Me.ラベルエクセルファイル.HeaderText = "ラベルエクセルファイル"
        Me.ラベルエクセルファイル.Name = "ラベルエクセルファイル"
        Me.ラベルエクセルファイル.ReadOnly = True
        Me.ラベルエクセルファイル.Visible = False
        '
        'ラベル列
        '
        Me.ラベル列.DataPropertyName = "横列"
        Me.ラベル列.HeaderText = "列"
        Me.ラベル列.Name = "ラベル列"
        Me.ラベル列.ReadOnly = True
        Me.ラベル列.Width = 25
        '
        'ラベル行
        '
        Me.ラベル行.DataPropertyName = "縦行"
        Me.ラベル行.HeaderText = "行"
        Me.ラベル行.Name = "ラベル行"
        Me.ラベル行.ReadOnly = True
        Me.ラベル行.Width = 25
        '
        'dgv用紙
        '
        Me.dgv用紙.AllowDrop = True
        Me.dgv用紙.AllowUserToAddRows = False
        Me.dgv用紙.AllowUserToDeleteRows = False
        Me.dgv用紙.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv用紙.ColumnHeadersVisible = False
        Me.dgv用紙.Location = New System.Drawing.Point(6, 178)
        Me.dgv用紙.Name = "dgv用紙"
        Me.dgv用紙.ReadOnly = True
        Me.dgv用紙.RowHeadersVisible = False
        Me.dgv用紙.RowTemplate.Height = 21
        Me.dgv用紙.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgv用紙.Size = New System.Drawing.Size(326, 320)
        Me.dgv用紙.TabIndex = 303
        '
        'tpメール
        '
        Me.tpメール.Controls.Add(Me.cmbメール送信者)
        Me.tpメール.Controls.Add(Me.txtメールNo)
        Me.tpメール.Controls.Add(Me.btnメールメモ引用)
        Me.tpメール.Controls.Add(Me.btnメールメモ登録)
        Me.tpメール.Controls.Add(Me.Label24)
        Me.tpメール.Controls.Add(Me.txt送信状態)
        Me.tpメール.Controls.Add(Me.txt送信者メールアドレス)
        Me.tpメール.Controls.Add(Me.txt宛先メールアドレス)
        Me.tpメール.Controls.Add(Me.Label29)
        Me.tpメール.Controls.Add(Me.Label28)
        Me.tpメール.Controls.Add(Me.txtメール件名)
        Me.tpメール.Controls.Add(Me.btnメール送信)
        Me.tpメール.Controls.Add(Me.txtメール本文)
        Me.tpメール.Controls.Add(Me.Label26)
        Me.tpメール.Controls.Add(Me.txtメール宛先)
        Me.tpメール.Controls.Add(Me.Label27)
        Me.tpメール.Location = New System.Drawing.Point(4, 21)
        Me.tpメール.Name = "tpメール"
        Me.tpメール.Padding = New System.Windows.Forms.Padding(3)
        Me.tpメール.Size = New System.Drawing.Size(338, 504)
        Me.tpメール.TabIndex = 3
        Me.tpメール.Text = "メール送信"
        Me.tpメール.UseVisualStyleBackColor = True
        '
        'cmbメール送信者
        '
        Me.cmbメール送信者.AllowDrop = True
        Me.cmbメール送信者.BackColor = System.Drawing.Color.Gray
        Me.cmbメール送信者.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmbメール送信者.ForeColor = System.Drawing.Color.White
        Me.cmbメール送信者.FormattingEnabled = True
        Me.cmbメール送信者.Location = New System.Drawing.Point(58, 69)
        Me.cmbメール送信者.Name = "cmbメール送信者"
        Me.cmbメール送信者.Size = New System.Drawing.Size(221, 20)
        Me.cmbメール送信者.TabIndex = 402
        '
        'txtメールNo
        '
        Me.txtメールNo.Location = New System.Drawing.Point(278, 16)
        Me.txtメールNo.Name = "txtメールNo"
        Me.txtメールNo.ReadOnly = True
        Me.txtメールNo.Size = New System.Drawing.Size(46, 19)
        Me.txtメールNo.TabIndex = 33
        Me.txtメールNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtメールNo.Visible = False
        '
        'btnメールメモ引用
        '
        Me.btnメールメモ引用.Location = New System.Drawing.Point(197, 177)
        Me.btnメールメモ引用.Name = "btnメールメモ引用"
        Me.btnメールメモ引用.Size = New System.Drawing.Size(55, 21)
        Me.btnメールメモ引用.TabIndex = 32
        Me.btnメールメモ引用.Text = "メモ引用"
        Me.btnメールメモ引用.UseVisualStyleBackColor = True
        '
        'btnメールメモ登録
        '
        Me.btnメールメモ登録.Location = New System.Drawing.Point(269, 177)
        Me.btnメールメモ登録.Name = "btnメールメモ登録"
        Me.btnメールメモ登録.Size = New System.Drawing.Size(55, 21)
        Me.btnメールメモ登録.TabIndex = 31
        Me.btnメールメモ登録.Text = "メモ登録"
        Me.btnメールメモ登録.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(90, 124)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "送信状態"
        '
        'txt送信状態
        '
        Me.txt送信状態.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt送信状態.ForeColor = System.Drawing.Color.Red
        Me.txt送信状態.Location = New System.Drawing.Point(145, 121)
        Me.txt送信状態.Name = "txt送信状態"
        Me.txt送信状態.ReadOnly = True
        Me.txt送信状態.Size = New System.Drawing.Size(68, 19)
        Me.txt送信状態.TabIndex = 412
        Me.txt送信状態.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt送信者メールアドレス
        '
        Me.txt送信者メールアドレス.BackColor = System.Drawing.SystemColors.Window
        Me.txt送信者メールアドレス.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt送信者メールアドレス.Location = New System.Drawing.Point(58, 90)
        Me.txt送信者メールアドレス.Name = "txt送信者メールアドレス"
        Me.txt送信者メールアドレス.ReadOnly = True
        Me.txt送信者メールアドレス.Size = New System.Drawing.Size(274, 19)
        Me.txt送信者メールアドレス.TabIndex = 411
        '
        'txt宛先メールアドレス
        '
        Me.txt宛先メールアドレス.BackColor = System.Drawing.SystemColors.Window
        Me.txt宛先メールアドレス.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt宛先メールアドレス.Location = New System.Drawing.Point(58, 37)
        Me.txt宛先メールアドレス.Name = "txt宛先メールアドレス"
        Me.txt宛先メールアドレス.ReadOnly = True
        Me.txt宛先メールアドレス.Size = New System.Drawing.Size(274, 19)
        Me.txt宛先メールアドレス.TabIndex = 410
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 179)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 12)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "本文"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 137)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "件名"
        '
        'txtメール件名
        '
        Me.txtメール件名.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtメール件名.Location = New System.Drawing.Point(6, 152)
        Me.txtメール件名.Name = "txtメール件名"
        Me.txtメール件名.Size = New System.Drawing.Size(326, 19)
        Me.txtメール件名.TabIndex = 403
        '
        'btnメール送信
        '
        Me.btnメール送信.Location = New System.Drawing.Point(257, 118)
        Me.btnメール送信.Name = "btnメール送信"
        Me.btnメール送信.Size = New System.Drawing.Size(75, 23)
        Me.btnメール送信.TabIndex = 405
        Me.btnメール送信.Text = "送信"
        Me.btnメール送信.UseVisualStyleBackColor = True
        '
        'txtメール本文
        '
        Me.txtメール本文.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtメール本文.Location = New System.Drawing.Point(6, 197)
        Me.txtメール本文.Multiline = True
        Me.txtメール本文.Name = "txtメール本文"
        Me.txtメール本文.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtメール本文.Size = New System.Drawing.Size(326, 301)
        Me.txtメール本文.TabIndex = 404
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(14, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "宛先"
        '
        'txtメール宛先
        '
        Me.txtメール宛先.AllowDrop = True
        Me.txtメール宛先.BackColor = System.Drawing.Color.Gray
        Me.txtメール宛先.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtメール宛先.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtメール宛先.ForeColor = System.Drawing.Color.White
        Me.txtメール宛先.Location = New System.Drawing.Point(58, 16)
        Me.txtメール宛先.Name = "txtメール宛先"
        Me.txtメール宛先.ReadOnly = True
        Me.txtメール宛先.Size = New System.Drawing.Size(205, 19)
        Me.txtメール宛先.TabIndex = 401
        Me.txtメール宛先.Tag = "住所録からドラッグドロップ"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(14, 73)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "送信者"
        '
        'lblゴミ箱
        '
        Me.lblゴミ箱.AllowDrop = True
        Me.lblゴミ箱.BackColor = System.Drawing.SystemColors.Control
        Me.lblゴミ箱.Image = My.Resources.Resources.ゴミ箱
        Me.lblゴミ箱.Location = New System.Drawing.Point(613, 113)
        Me.lblゴミ箱.Name = "lblゴミ箱"
        Me.lblゴミ箱.Size = New System.Drawing.Size(45, 35)
        Me.lblゴミ箱.TabIndex = 12
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定ToolStripMenuItem, Me.バージョン情報ToolStripMenuItem, Me.ToolStripMenuItem1, Me.終了ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(9, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(657, 24)
        Me.MenuStrip1.TabIndex = 65
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.印刷用エクセル登録ToolStripMenuItem, Me.無効データの表示ToolStripMenuItem, Me.定型文編集ToolStripMenuItem, Me.プリンタ設定ToolStripMenuItem, Me.ToolStripMenuItem2, Me.インポートToolStripMenuItem, Me.エクスポートToolStripMenuItem, Me.ToolStripMenuItem3, Me.メール設定ToolStripMenuItem, Me.データベース設定ToolStripMenuItem})
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.設定ToolStripMenuItem.Text = "設定"
        '
        '印刷用エクセル登録ToolStripMenuItem
        '
        Me.印刷用エクセル登録ToolStripMenuItem.Name = "印刷用エクセル登録ToolStripMenuItem"
        Me.印刷用エクセル登録ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.印刷用エクセル登録ToolStripMenuItem.Text = "印刷用エクセル登録..."
        '
        '無効データの表示ToolStripMenuItem
        '
        Me.無効データの表示ToolStripMenuItem.Name = "無効データの表示ToolStripMenuItem"
        Me.無効データの表示ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.無効データの表示ToolStripMenuItem.Text = "無効データ表示切替"
        '
        '定型文編集ToolStripMenuItem
        '
        Me.定型文編集ToolStripMenuItem.Name = "定型文編集ToolStripMenuItem"
        Me.定型文編集ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.定型文編集ToolStripMenuItem.Text = "定型文（ﾒﾓ）編集..."
        '
        'プリンタ設定ToolStripMenuItem
        '
        Me.プリンタ設定ToolStripMenuItem.Name = "プリンタ設定ToolStripMenuItem"
        Me.プリンタ設定ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.プリンタ設定ToolStripMenuItem.Text = "プリンタ設定..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(170, 6)
        '
        'インポートToolStripMenuItem
        '
        Me.インポートToolStripMenuItem.Name = "インポートToolStripMenuItem"
        Me.インポートToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.インポートToolStripMenuItem.Text = "インポート..."
        '
        'エクスポートToolStripMenuItem
        '
        Me.エクスポートToolStripMenuItem.Name = "エクスポートToolStripMenuItem"
        Me.エクスポートToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.エクスポートToolStripMenuItem.Text = "エクスポート..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(170, 6)
        '
        'メール設定ToolStripMenuItem
        '
        Me.メール設定ToolStripMenuItem.Name = "メール設定ToolStripMenuItem"
        Me.メール設定ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.メール設定ToolStripMenuItem.Text = "メール設定..."
        '
        'データベース設定ToolStripMenuItem
        '
        Me.データベース設定ToolStripMenuItem.Name = "データベース設定ToolStripMenuItem"
        Me.データベース設定ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.データベース設定ToolStripMenuItem.Text = "データベース設定..."
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem1, Me.認証コード設定ToolStripMenuItem})
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'バージョン情報ToolStripMenuItem1
        '
        Me.バージョン情報ToolStripMenuItem1.Name = "バージョン情報ToolStripMenuItem1"
        Me.バージョン情報ToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.バージョン情報ToolStripMenuItem1.Text = "バージョン情報"
        '
        '認証コード設定ToolStripMenuItem
        '
        Me.認証コード設定ToolStripMenuItem.Name = "認証コード設定ToolStripMenuItem"
        Me.認証コード設定ToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.認証コード設定ToolStripMenuItem.Text = "認証コード設定..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(481, 20)
        Me.ToolStripMenuItem1.Text = "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　  　  　"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了ToolStripMenuItem1})
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        '終了ToolStripMenuItem1
        '
        Me.終了ToolStripMenuItem1.Name = "終了ToolStripMenuItem1"
        Me.終了ToolStripMenuItem1.Size = New System.Drawing.Size(94, 22)
        Me.終了ToolStripMenuItem1.Text = "終了"
        '
        'cmb中分類
        '
        Me.cmb中分類.FormattingEnabled = True
        Me.cmb中分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb中分類.Location = New System.Drawing.Point(304, 71)
        Me.cmb中分類.MaxDropDownItems = 20
        Me.cmb中分類.Name = "cmb中分類"
        Me.cmb中分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb中分類.TabIndex = 6
        '
        'txt無効データ表示
        '
        Me.txt無効データ表示.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.txt無効データ表示.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt無効データ表示.ForeColor = System.Drawing.Color.Red
        Me.txt無効データ表示.HideSelection = False
        Me.txt無効データ表示.Location = New System.Drawing.Point(64, 118)
        Me.txt無効データ表示.Name = "txt無効データ表示"
        Me.txt無効データ表示.Size = New System.Drawing.Size(170, 12)
        Me.txt無効データ表示.TabIndex = 67
        Me.txt無効データ表示.Text = "現在、無効データを表示しています"
        Me.txt無効データ表示.Visible = False
        '
        'txt件数
        '
        Me.txt件数.Location = New System.Drawing.Point(604, 38)
        Me.txt件数.Name = "txt件数"
        Me.txt件数.ReadOnly = True
        Me.txt件数.Size = New System.Drawing.Size(47, 19)
        Me.txt件数.TabIndex = 68
        Me.txt件数.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(575, 42)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 69
        Me.Label30.Text = "件数"
        '
        'btnクリア
        '
        Me.btnクリア.Location = New System.Drawing.Point(602, 74)
        Me.btnクリア.Name = "btnクリア"
        Me.btnクリア.Size = New System.Drawing.Size(49, 28)
        Me.btnクリア.TabIndex = 10
        Me.btnクリア.Text = "クリア"
        Me.btnクリア.UseVisualStyleBackColor = True
        '
        'btn再表示
        '
        Me.btn再表示.Location = New System.Drawing.Point(530, 74)
        Me.btn再表示.Name = "btn再表示"
        Me.btn再表示.Size = New System.Drawing.Size(66, 28)
        Me.btn再表示.TabIndex = 9
        Me.btn再表示.Text = "最新表示"
        Me.btn再表示.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 671)
        Me.Controls.Add(Me.btn再表示)
        Me.Controls.Add(Me.btnクリア)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txt件数)
        Me.Controls.Add(Me.txt無効データ表示)
        Me.Controls.Add(Me.lblゴミ箱)
        Me.Controls.Add(Me.cmb中分類)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btn新規登録)
        Me.Controls.Add(Me.tp名簿)
        Me.Controls.Add(Me.cmb小分類)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb大分類)
        Me.Controls.Add(Me.dgv住所一覧)
        Me.Controls.Add(Me.btn検索)
        Me.Controls.Add(Me.txt検索文字)
        Me.Controls.Add(Me.gb並び順)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "宛名書き住所録"
        Me.gb並び順.ResumeLayout(False)
        Me.gb並び順.PerformLayout()
        CType(Me.dgv住所一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp名簿.ResumeLayout(False)
        Me.tp詳細.ResumeLayout(False)
        Me.tp詳細.PerformLayout()
        Me.tp印刷.ResumeLayout(False)
        Me.tp印刷.PerformLayout()
        CType(Me.dgvエクセルリスト, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpマルチ印刷.ResumeLayout(False)
        Me.tpマルチ印刷.PerformLayout()
        CType(Me.dgvラベル印刷用ファイル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv用紙, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpメール.ResumeLayout(False)
        Me.tpメール.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
