<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm印刷用エクセル登録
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm印刷用エクセル登録))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvエクセルリスト = New System.Windows.Forms.DataGridView()
        Me.削除 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.コード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.名称エクセル = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.エクセルファイル = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.無効 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.種類 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.横列 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.縦行 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDirectory = New System.Windows.Forms.TextBox()
        Me.btnエクセルファイルサーチ = New System.Windows.Forms.Button()
        Me.txt名称 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn登録 = New System.Windows.Forms.Button()
        Me.dgv印刷セル座標 = New System.Windows.Forms.DataGridView()
        Me.ナンバー = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.削除座標 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.コード座標 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.項目 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.列 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.行 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn印刷セル追加 = New System.Windows.Forms.Button()
        Me.chk削除ファイルの表示 = New System.Windows.Forms.CheckBox()
        Me.btn閉じる = New System.Windows.Forms.Button()
        Me.cmb種類 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtコード = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb横列 = New System.Windows.Forms.ComboBox()
        Me.cmb縦行 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnクリア = New System.Windows.Forms.Button()
        Me.btn印刷テスト = New System.Windows.Forms.Button()
        CType(Me.dgvエクセルリスト, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv印刷セル座標, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvエクセルリスト
        '
        Me.dgvエクセルリスト.AllowUserToAddRows = False
        Me.dgvエクセルリスト.AllowUserToDeleteRows = False
        Me.dgvエクセルリスト.ColumnHeadersHeight = 30
        Me.dgvエクセルリスト.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvエクセルリスト.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.削除, Me.コード, Me.名称エクセル, Me.エクセルファイル, Me.無効, Me.種類, Me.横列, Me.縦行})
        Me.dgvエクセルリスト.Location = New System.Drawing.Point(12, 186)
        Me.dgvエクセルリスト.Name = "dgvエクセルリスト"
        Me.dgvエクセルリスト.ReadOnly = True
        Me.dgvエクセルリスト.RowHeadersVisible = False
        Me.dgvエクセルリスト.RowTemplate.Height = 21
        Me.dgvエクセルリスト.Size = New System.Drawing.Size(468, 409)
        Me.dgvエクセルリスト.TabIndex = 0
        '
        '削除
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        Me.削除.DefaultCellStyle = DataGridViewCellStyle1
        Me.削除.HeaderText = ""
        Me.削除.Name = "削除"
        Me.削除.ReadOnly = True
        Me.削除.Text = "削除"
        Me.削除.UseColumnTextForButtonValue = True
        Me.削除.Width = 35
        '
        'コード
        '
        Me.コード.DataPropertyName = "コード"
        Me.コード.HeaderText = "コード"
        Me.コード.Name = "コード"
        Me.コード.ReadOnly = True
        Me.コード.Width = 30
        '
        '名称エクセル
        '
        Me.名称エクセル.DataPropertyName = "名称"
        Me.名称エクセル.HeaderText = "名称"
        Me.名称エクセル.Name = "名称エクセル"
        Me.名称エクセル.ReadOnly = True
        Me.名称エクセル.Width = 200
        '
        'エクセルファイル
        '
        Me.エクセルファイル.DataPropertyName = "エクセルファイル"
        Me.エクセルファイル.HeaderText = "エクセルファイル"
        Me.エクセルファイル.Name = "エクセルファイル"
        Me.エクセルファイル.ReadOnly = True
        Me.エクセルファイル.Width = 120
        '
        '無効
        '
        Me.無効.DataPropertyName = "無効"
        Me.無効.HeaderText = "無効"
        Me.無効.Name = "無効"
        Me.無効.ReadOnly = True
        Me.無効.Visible = False
        '
        '種類
        '
        Me.種類.DataPropertyName = "種類"
        Me.種類.HeaderText = "種類"
        Me.種類.Name = "種類"
        Me.種類.ReadOnly = True
        Me.種類.Width = 40
        '
        '横列
        '
        Me.横列.DataPropertyName = "横列"
        Me.横列.HeaderText = "横列"
        Me.横列.Name = "横列"
        Me.横列.ReadOnly = True
        Me.横列.Width = 20
        '
        '縦行
        '
        Me.縦行.DataPropertyName = "縦行"
        Me.縦行.HeaderText = "縦行"
        Me.縦行.Name = "縦行"
        Me.縦行.ReadOnly = True
        Me.縦行.Width = 20
        '
        'txtDirectory
        '
        Me.txtDirectory.Location = New System.Drawing.Point(52, 73)
        Me.txtDirectory.Multiline = True
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(338, 33)
        Me.txtDirectory.TabIndex = 1
        '
        'btnエクセルファイルサーチ
        '
        Me.btnエクセルファイルサーチ.Location = New System.Drawing.Point(390, 74)
        Me.btnエクセルファイルサーチ.Name = "btnエクセルファイルサーチ"
        Me.btnエクセルファイルサーチ.Size = New System.Drawing.Size(24, 32)
        Me.btnエクセルファイルサーチ.TabIndex = 2
        Me.btnエクセルファイルサーチ.Text = "…"
        Me.btnエクセルファイルサーチ.UseVisualStyleBackColor = True
        '
        'txt名称
        '
        Me.txt名称.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt名称.Location = New System.Drawing.Point(140, 38)
        Me.txt名称.Name = "txt名称"
        Me.txt名称.Size = New System.Drawing.Size(250, 19)
        Me.txt名称.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(105, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "名称"
        '
        'btn登録
        '
        Me.btn登録.BackgroundImage = CType(resources.GetObject("btn登録.BackgroundImage"), System.Drawing.Image)
        Me.btn登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn登録.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn登録.Location = New System.Drawing.Point(201, 147)
        Me.btn登録.Name = "btn登録"
        Me.btn登録.Size = New System.Drawing.Size(78, 33)
        Me.btn登録.TabIndex = 5
        Me.btn登録.Text = "登録"
        Me.btn登録.UseVisualStyleBackColor = True
        '
        'dgv印刷セル座標
        '
        Me.dgv印刷セル座標.AllowUserToAddRows = False
        Me.dgv印刷セル座標.AllowUserToDeleteRows = False
        Me.dgv印刷セル座標.ColumnHeadersHeight = 30
        Me.dgv印刷セル座標.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv印刷セル座標.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ナンバー, Me.削除座標, Me.コード座標, Me.項目, Me.列, Me.行})
        Me.dgv印刷セル座標.Location = New System.Drawing.Point(498, 69)
        Me.dgv印刷セル座標.Name = "dgv印刷セル座標"
        Me.dgv印刷セル座標.RowHeadersVisible = False
        Me.dgv印刷セル座標.RowTemplate.Height = 21
        Me.dgv印刷セル座標.Size = New System.Drawing.Size(311, 526)
        Me.dgv印刷セル座標.TabIndex = 6
        '
        'ナンバー
        '
        Me.ナンバー.DataPropertyName = "No"
        Me.ナンバー.HeaderText = "ナンバー"
        Me.ナンバー.Name = "ナンバー"
        Me.ナンバー.Visible = False
        '
        '削除座標
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        Me.削除座標.DefaultCellStyle = DataGridViewCellStyle2
        Me.削除座標.HeaderText = ""
        Me.削除座標.Name = "削除座標"
        Me.削除座標.Text = "削除"
        Me.削除座標.UseColumnTextForButtonValue = True
        Me.削除座標.Width = 35
        '
        'コード座標
        '
        Me.コード座標.DataPropertyName = "コード"
        Me.コード座標.HeaderText = "コード"
        Me.コード座標.Name = "コード座標"
        Me.コード座標.ReadOnly = True
        Me.コード座標.Width = 30
        '
        '項目
        '
        Me.項目.DataPropertyName = "項目"
        Me.項目.HeaderText = "項目"
        Me.項目.Items.AddRange(New Object() {"名称", "名称＋敬称", "名称(担当者)敬称", "カナ", "郵便", "〒郵便", "住所１", "住所２", "住所１＋２", "担当者", "担当者＋敬称", "敬称", "電話番号", "TEL:電話番号", "携帯番号", "携帯:携帯番号", "FAX番号", "FAX:FAX番号", "メール", "Mail:メール", "印刷用メモ", "備考１単票", "備考２単票", "備考１ラベル", "備考２ラベル", "郵便１桁目", "郵便２桁目", "郵便３桁目", "郵便４桁目", "郵便５桁目", "郵便６桁目", "郵便７桁目", "差出人名称", "差出人名称＋敬称", "差出人名称＋担当者", "差出人カナ", "差出人郵便", "差出人〒郵便", "差出人住所１", "差出人住所２", "差出人住所１＋２", "差出人担当者", "差出人担当者＋敬称", "差出人敬称", "差出人電話番号", "差出人TEL:電話番号", "差出人携帯番号", "差出人携帯:携帯番号", "差出人FAX番号", "差出人FAX:FAX番号", "差出人メール", "差出人Mail:メール", "差出人郵便１桁目", "差出人郵便２桁目", "差出人郵便３桁目", "差出人郵便４桁目", "差出人郵便５桁目", "差出人郵便６桁目", "差出人郵便７桁目"})
        Me.項目.MaxDropDownItems = 20
        Me.項目.Name = "項目"
        Me.項目.Width = 130
        '
        '列
        '
        Me.列.DataPropertyName = "列"
        Me.列.HeaderText = "横列"
        Me.列.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "AA", "AB", "AC", "AD", "AE", "AF", "AG", "AH", "AI", "AJ", "AK", "AL", "AM", "AN", "AO", "AP", "AQ", "AR", "AS", "AT", "AU", "AV", "AW", "AX", "AY", "AZ", "BA", "BB", "BC", "BD", "BE", "BF", "BG", "BH", "BI", "BJ", "BK", "BL", "BM", "BN", "BO", "BP", "BQ", "BR", "BS", "BT", "BU", "BV", "BW", "BX", "BY", "BZ", "CA", "CB", "CC", "CD", "CE", "CF", "CG", "CH", "CI", "CJ", "CK", "CL", "CM", "CN", "CO", "CP", "CQ", "CR", "CS", "CT", "CU", "CV", "CW", "CX", "CY", "CZ"})
        Me.列.MaxDropDownItems = 16
        Me.列.Name = "列"
        Me.列.Width = 50
        '
        '行
        '
        Me.行.DataPropertyName = "行"
        Me.行.HeaderText = "縦行"
        Me.行.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.行.MaxDropDownItems = 16
        Me.行.Name = "行"
        Me.行.Width = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(586, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "エクセルの印刷セル設定"
        '
        'btn印刷セル追加
        '
        Me.btn印刷セル追加.Location = New System.Drawing.Point(498, 24)
        Me.btn印刷セル追加.Name = "btn印刷セル追加"
        Me.btn印刷セル追加.Size = New System.Drawing.Size(84, 23)
        Me.btn印刷セル追加.TabIndex = 8
        Me.btn印刷セル追加.Text = "セル追加"
        Me.btn印刷セル追加.UseVisualStyleBackColor = True
        '
        'chk削除ファイルの表示
        '
        Me.chk削除ファイルの表示.AutoSize = True
        Me.chk削除ファイルの表示.Location = New System.Drawing.Point(17, 161)
        Me.chk削除ファイルの表示.Name = "chk削除ファイルの表示"
        Me.chk削除ファイルの表示.Size = New System.Drawing.Size(116, 16)
        Me.chk削除ファイルの表示.TabIndex = 9
        Me.chk削除ファイルの表示.Text = "削除ファイルの表示"
        Me.chk削除ファイルの表示.UseVisualStyleBackColor = True
        '
        'btn閉じる
        '
        Me.btn閉じる.Location = New System.Drawing.Point(736, 11)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(75, 23)
        Me.btn閉じる.TabIndex = 10
        Me.btn閉じる.Text = "閉じる"
        Me.btn閉じる.UseVisualStyleBackColor = True
        '
        'cmb種類
        '
        Me.cmb種類.FormattingEnabled = True
        Me.cmb種類.Items.AddRange(New Object() {"単票", "ラベル"})
        Me.cmb種類.Location = New System.Drawing.Point(52, 117)
        Me.cmb種類.Name = "cmb種類"
        Me.cmb種類.Size = New System.Drawing.Size(82, 20)
        Me.cmb種類.TabIndex = 11
        Me.cmb種類.Text = "単票"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "種類"
        '
        'txtコード
        '
        Me.txtコード.Location = New System.Drawing.Point(53, 38)
        Me.txtコード.Name = "txtコード"
        Me.txtコード.ReadOnly = True
        Me.txtコード.Size = New System.Drawing.Size(44, 19)
        Me.txtコード.TabIndex = 19
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(239, 122)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "列"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(355, 122)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "行"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(159, 122)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "横"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(274, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "縦"
        '
        'cmb横列
        '
        Me.cmb横列.Enabled = False
        Me.cmb横列.FormattingEnabled = True
        Me.cmb横列.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmb横列.Location = New System.Drawing.Point(177, 117)
        Me.cmb横列.Name = "cmb横列"
        Me.cmb横列.Size = New System.Drawing.Size(61, 20)
        Me.cmb横列.TabIndex = 21
        Me.cmb横列.Text = "1"
        '
        'cmb縦行
        '
        Me.cmb縦行.Enabled = False
        Me.cmb縦行.FormattingEnabled = True
        Me.cmb縦行.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14"})
        Me.cmb縦行.Location = New System.Drawing.Point(293, 117)
        Me.cmb縦行.Name = "cmb縦行"
        Me.cmb縦行.Size = New System.Drawing.Size(61, 20)
        Me.cmb縦行.TabIndex = 20
        Me.cmb縦行.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 12)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "コード"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "ﾌｧｲﾙ"
        '
        'btnクリア
        '
        Me.btnクリア.Location = New System.Drawing.Point(397, 37)
        Me.btnクリア.Name = "btnクリア"
        Me.btnクリア.Size = New System.Drawing.Size(49, 23)
        Me.btnクリア.TabIndex = 28
        Me.btnクリア.Text = "クリア"
        Me.btnクリア.UseVisualStyleBackColor = True
        '
        'btn印刷テスト
        '
        Me.btn印刷テスト.Location = New System.Drawing.Point(588, 24)
        Me.btn印刷テスト.Name = "btn印刷テスト"
        Me.btn印刷テスト.Size = New System.Drawing.Size(84, 23)
        Me.btn印刷テスト.TabIndex = 29
        Me.btn印刷テスト.Text = "印刷テスト"
        Me.btn印刷テスト.UseVisualStyleBackColor = True
        '
        'frm印刷用エクセル登録
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 610)
        Me.Controls.Add(Me.btn印刷テスト)
        Me.Controls.Add(Me.btnクリア)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmb横列)
        Me.Controls.Add(Me.cmb縦行)
        Me.Controls.Add(Me.txtコード)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmb種類)
        Me.Controls.Add(Me.btn閉じる)
        Me.Controls.Add(Me.chk削除ファイルの表示)
        Me.Controls.Add(Me.btn印刷セル追加)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgv印刷セル座標)
        Me.Controls.Add(Me.btn登録)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt名称)
        Me.Controls.Add(Me.btnエクセルファイルサーチ)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.dgvエクセルリスト)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm印刷用エクセル登録"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷用エクセル登録"
        CType(Me.dgvエクセルリスト, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv印刷セル座標, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvエクセルリスト As System.Windows.Forms.DataGridView
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox
    Friend WithEvents btnエクセルファイルサーチ As System.Windows.Forms.Button
    Friend WithEvents txt名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn登録 As System.Windows.Forms.Button
    Friend WithEvents dgv印刷セル座標 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn印刷セル追加 As System.Windows.Forms.Button
    Friend WithEvents chk削除ファイルの表示 As System.Windows.Forms.CheckBox
    Friend WithEvents btn閉じる As System.Windows.Forms.Button
    Friend WithEvents cmb種類 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtコード As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb横列 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb縦行 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnクリア As System.Windows.Forms.Button
    Friend WithEvents btn印刷テスト As System.Windows.Forms.Button
    Friend WithEvents 削除 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 名称エクセル As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents エクセルファイル As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 無効 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 種類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 横列 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 縦行 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ナンバー As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 削除座標 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents コード座標 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 項目 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents 列 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents 行 As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
