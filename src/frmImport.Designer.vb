<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDirectory = New System.Windows.Forms.TextBox
        Me.btnファイル選択 = New System.Windows.Forms.Button
        Me.lbl大分類 = New System.Windows.Forms.Label
        Me.cmb大分類 = New System.Windows.Forms.ComboBox
        Me.lbl中分類 = New System.Windows.Forms.Label
        Me.cmb中分類 = New System.Windows.Forms.ComboBox
        Me.lbl小分類 = New System.Windows.Forms.Label
        Me.cmb小分類 = New System.Windows.Forms.ComboBox
        Me.lblカナ１ = New System.Windows.Forms.Label
        Me.cmbカナ１ = New System.Windows.Forms.ComboBox
        Me.lblカナ２ = New System.Windows.Forms.Label
        Me.cmbカナ２ = New System.Windows.Forms.ComboBox
        Me.lbl名称１ = New System.Windows.Forms.Label
        Me.cmb名称１ = New System.Windows.Forms.ComboBox
        Me.lbl名称２ = New System.Windows.Forms.Label
        Me.cmb名称２ = New System.Windows.Forms.ComboBox
        Me.lbl郵便番号 = New System.Windows.Forms.Label
        Me.cmb郵便番号 = New System.Windows.Forms.ComboBox
        Me.lbl住所１ = New System.Windows.Forms.Label
        Me.cmb住所１ = New System.Windows.Forms.ComboBox
        Me.lbl住所２ = New System.Windows.Forms.Label
        Me.cmb住所２ = New System.Windows.Forms.ComboBox
        Me.lbl担当者 = New System.Windows.Forms.Label
        Me.cmb担当者 = New System.Windows.Forms.ComboBox
        Me.lbl敬称 = New System.Windows.Forms.Label
        Me.cmb敬称 = New System.Windows.Forms.ComboBox
        Me.lbl電話番号 = New System.Windows.Forms.Label
        Me.cmb電話番号 = New System.Windows.Forms.ComboBox
        Me.lblFAX番号 = New System.Windows.Forms.Label
        Me.cmbFAX番号 = New System.Windows.Forms.ComboBox
        Me.lbl携帯電話 = New System.Windows.Forms.Label
        Me.cmb携帯電話 = New System.Windows.Forms.ComboBox
        Me.lblメール = New System.Windows.Forms.Label
        Me.cmbメール = New System.Windows.Forms.ComboBox
        Me.lbl検索用文字 = New System.Windows.Forms.Label
        Me.cmb検索用文字 = New System.Windows.Forms.ComboBox
        Me.lbl一覧注釈 = New System.Windows.Forms.Label
        Me.cmb一覧注釈 = New System.Windows.Forms.ComboBox
        Me.lblメモ = New System.Windows.Forms.Label
        Me.cmbメモ = New System.Windows.Forms.ComboBox
        Me.btnインポート = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CSVファイル"
        '
        'txtDirectory
        '
        Me.txtDirectory.ReadOnly = True
        Me.txtDirectory.Location = New System.Drawing.Point(20, 38)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(360, 19)
        Me.txtDirectory.TabIndex = 1
        '
        'btnファイル選択
        '
        Me.btnファイル選択.Location = New System.Drawing.Point(386, 34)
        Me.btnファイル選択.Name = "btnファイル選択"
        Me.btnファイル選択.Size = New System.Drawing.Size(88, 26)
        Me.btnファイル選択.TabIndex = 2
        Me.btnファイル選択.Text = "参照..."
        Me.btnファイル選択.UseVisualStyleBackColor = True
        '
        'lbl大分類
        '
        Me.lbl大分類.AutoSize = True
        Me.lbl大分類.Location = New System.Drawing.Point(20, 80)
        Me.lbl大分類.Name = "lbl大分類"
        Me.lbl大分類.Size = New System.Drawing.Size(70, 12)
        Me.lbl大分類.TabIndex = 3
        Me.lbl大分類.Text = "大分類"
        '
        'cmb大分類
        '
        Me.cmb大分類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb大分類.FormattingEnabled = True
        Me.cmb大分類.Location = New System.Drawing.Point(96, 76)
        Me.cmb大分類.Name = "cmb大分類"
        Me.cmb大分類.Size = New System.Drawing.Size(150, 20)
        Me.cmb大分類.TabIndex = 4
        '
        'lbl中分類
        '
        Me.lbl中分類.AutoSize = True
        Me.lbl中分類.Location = New System.Drawing.Point(260, 80)
        Me.lbl中分類.Name = "lbl中分類"
        Me.lbl中分類.Size = New System.Drawing.Size(70, 12)
        Me.lbl中分類.TabIndex = 5
        Me.lbl中分類.Text = "中分類"
        '
        'cmb中分類
        '
        Me.cmb中分類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb中分類.FormattingEnabled = True
        Me.cmb中分類.Location = New System.Drawing.Point(336, 76)
        Me.cmb中分類.Name = "cmb中分類"
        Me.cmb中分類.Size = New System.Drawing.Size(150, 20)
        Me.cmb中分類.TabIndex = 6
        '
        'lbl小分類
        '
        Me.lbl小分類.AutoSize = True
        Me.lbl小分類.Location = New System.Drawing.Point(20, 106)
        Me.lbl小分類.Name = "lbl小分類"
        Me.lbl小分類.Size = New System.Drawing.Size(70, 12)
        Me.lbl小分類.TabIndex = 7
        Me.lbl小分類.Text = "小分類"
        '
        'cmb小分類
        '
        Me.cmb小分類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb小分類.FormattingEnabled = True
        Me.cmb小分類.Location = New System.Drawing.Point(96, 102)
        Me.cmb小分類.Name = "cmb小分類"
        Me.cmb小分類.Size = New System.Drawing.Size(150, 20)
        Me.cmb小分類.TabIndex = 8
        '
        'lblカナ１
        '
        Me.lblカナ１.AutoSize = True
        Me.lblカナ１.Location = New System.Drawing.Point(260, 106)
        Me.lblカナ１.Name = "lblカナ１"
        Me.lblカナ１.Size = New System.Drawing.Size(70, 12)
        Me.lblカナ１.TabIndex = 9
        Me.lblカナ１.Text = "カナ１"
        '
        'cmbカナ１
        '
        Me.cmbカナ１.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbカナ１.FormattingEnabled = True
        Me.cmbカナ１.Location = New System.Drawing.Point(336, 102)
        Me.cmbカナ１.Name = "cmbカナ１"
        Me.cmbカナ１.Size = New System.Drawing.Size(150, 20)
        Me.cmbカナ１.TabIndex = 10
        '
        'lblカナ２
        '
        Me.lblカナ２.AutoSize = True
        Me.lblカナ２.Location = New System.Drawing.Point(20, 132)
        Me.lblカナ２.Name = "lblカナ２"
        Me.lblカナ２.Size = New System.Drawing.Size(70, 12)
        Me.lblカナ２.TabIndex = 11
        Me.lblカナ２.Text = "カナ２"
        '
        'cmbカナ２
        '
        Me.cmbカナ２.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbカナ２.FormattingEnabled = True
        Me.cmbカナ２.Location = New System.Drawing.Point(96, 128)
        Me.cmbカナ２.Name = "cmbカナ２"
        Me.cmbカナ２.Size = New System.Drawing.Size(150, 20)
        Me.cmbカナ２.TabIndex = 12
        '
        'lbl名称１
        '
        Me.lbl名称１.AutoSize = True
        Me.lbl名称１.Location = New System.Drawing.Point(260, 132)
        Me.lbl名称１.Name = "lbl名称１"
        Me.lbl名称１.Size = New System.Drawing.Size(70, 12)
        Me.lbl名称１.TabIndex = 13
        Me.lbl名称１.Text = "名称１"
        '
        'cmb名称１
        '
        Me.cmb名称１.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb名称１.FormattingEnabled = True
        Me.cmb名称１.Location = New System.Drawing.Point(336, 128)
        Me.cmb名称１.Name = "cmb名称１"
        Me.cmb名称１.Size = New System.Drawing.Size(150, 20)
        Me.cmb名称１.TabIndex = 14
        '
        'lbl名称２
        '
        Me.lbl名称２.AutoSize = True
        Me.lbl名称２.Location = New System.Drawing.Point(20, 158)
        Me.lbl名称２.Name = "lbl名称２"
        Me.lbl名称２.Size = New System.Drawing.Size(70, 12)
        Me.lbl名称２.TabIndex = 15
        Me.lbl名称２.Text = "名称２"
        '
        'cmb名称２
        '
        Me.cmb名称２.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb名称２.FormattingEnabled = True
        Me.cmb名称２.Location = New System.Drawing.Point(96, 154)
        Me.cmb名称２.Name = "cmb名称２"
        Me.cmb名称２.Size = New System.Drawing.Size(150, 20)
        Me.cmb名称２.TabIndex = 16
        '
        'lbl郵便番号
        '
        Me.lbl郵便番号.AutoSize = True
        Me.lbl郵便番号.Location = New System.Drawing.Point(260, 158)
        Me.lbl郵便番号.Name = "lbl郵便番号"
        Me.lbl郵便番号.Size = New System.Drawing.Size(70, 12)
        Me.lbl郵便番号.TabIndex = 17
        Me.lbl郵便番号.Text = "郵便番号"
        '
        'cmb郵便番号
        '
        Me.cmb郵便番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb郵便番号.FormattingEnabled = True
        Me.cmb郵便番号.Location = New System.Drawing.Point(336, 154)
        Me.cmb郵便番号.Name = "cmb郵便番号"
        Me.cmb郵便番号.Size = New System.Drawing.Size(150, 20)
        Me.cmb郵便番号.TabIndex = 18
        '
        'lbl住所１
        '
        Me.lbl住所１.AutoSize = True
        Me.lbl住所１.Location = New System.Drawing.Point(20, 184)
        Me.lbl住所１.Name = "lbl住所１"
        Me.lbl住所１.Size = New System.Drawing.Size(70, 12)
        Me.lbl住所１.TabIndex = 19
        Me.lbl住所１.Text = "住所１"
        '
        'cmb住所１
        '
        Me.cmb住所１.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb住所１.FormattingEnabled = True
        Me.cmb住所１.Location = New System.Drawing.Point(96, 180)
        Me.cmb住所１.Name = "cmb住所１"
        Me.cmb住所１.Size = New System.Drawing.Size(150, 20)
        Me.cmb住所１.TabIndex = 20
        '
        'lbl住所２
        '
        Me.lbl住所２.AutoSize = True
        Me.lbl住所２.Location = New System.Drawing.Point(260, 184)
        Me.lbl住所２.Name = "lbl住所２"
        Me.lbl住所２.Size = New System.Drawing.Size(70, 12)
        Me.lbl住所２.TabIndex = 21
        Me.lbl住所２.Text = "住所２"
        '
        'cmb住所２
        '
        Me.cmb住所２.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb住所２.FormattingEnabled = True
        Me.cmb住所２.Location = New System.Drawing.Point(336, 180)
        Me.cmb住所２.Name = "cmb住所２"
        Me.cmb住所２.Size = New System.Drawing.Size(150, 20)
        Me.cmb住所２.TabIndex = 22
        '
        'lbl担当者
        '
        Me.lbl担当者.AutoSize = True
        Me.lbl担当者.Location = New System.Drawing.Point(20, 210)
        Me.lbl担当者.Name = "lbl担当者"
        Me.lbl担当者.Size = New System.Drawing.Size(70, 12)
        Me.lbl担当者.TabIndex = 23
        Me.lbl担当者.Text = "担当者"
        '
        'cmb担当者
        '
        Me.cmb担当者.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb担当者.FormattingEnabled = True
        Me.cmb担当者.Location = New System.Drawing.Point(96, 206)
        Me.cmb担当者.Name = "cmb担当者"
        Me.cmb担当者.Size = New System.Drawing.Size(150, 20)
        Me.cmb担当者.TabIndex = 24
        '
        'lbl敬称
        '
        Me.lbl敬称.AutoSize = True
        Me.lbl敬称.Location = New System.Drawing.Point(260, 210)
        Me.lbl敬称.Name = "lbl敬称"
        Me.lbl敬称.Size = New System.Drawing.Size(70, 12)
        Me.lbl敬称.TabIndex = 25
        Me.lbl敬称.Text = "敬称"
        '
        'cmb敬称
        '
        Me.cmb敬称.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb敬称.FormattingEnabled = True
        Me.cmb敬称.Location = New System.Drawing.Point(336, 206)
        Me.cmb敬称.Name = "cmb敬称"
        Me.cmb敬称.Size = New System.Drawing.Size(150, 20)
        Me.cmb敬称.TabIndex = 26
        '
        'lbl電話番号
        '
        Me.lbl電話番号.AutoSize = True
        Me.lbl電話番号.Location = New System.Drawing.Point(20, 236)
        Me.lbl電話番号.Name = "lbl電話番号"
        Me.lbl電話番号.Size = New System.Drawing.Size(70, 12)
        Me.lbl電話番号.TabIndex = 27
        Me.lbl電話番号.Text = "電話番号"
        '
        'cmb電話番号
        '
        Me.cmb電話番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb電話番号.FormattingEnabled = True
        Me.cmb電話番号.Location = New System.Drawing.Point(96, 232)
        Me.cmb電話番号.Name = "cmb電話番号"
        Me.cmb電話番号.Size = New System.Drawing.Size(150, 20)
        Me.cmb電話番号.TabIndex = 28
        '
        'lblFAX番号
        '
        Me.lblFAX番号.AutoSize = True
        Me.lblFAX番号.Location = New System.Drawing.Point(260, 236)
        Me.lblFAX番号.Name = "lblFAX番号"
        Me.lblFAX番号.Size = New System.Drawing.Size(70, 12)
        Me.lblFAX番号.TabIndex = 29
        Me.lblFAX番号.Text = "FAX番号"
        '
        'cmbFAX番号
        '
        Me.cmbFAX番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFAX番号.FormattingEnabled = True
        Me.cmbFAX番号.Location = New System.Drawing.Point(336, 232)
        Me.cmbFAX番号.Name = "cmbFAX番号"
        Me.cmbFAX番号.Size = New System.Drawing.Size(150, 20)
        Me.cmbFAX番号.TabIndex = 30
        '
        'lbl携帯電話
        '
        Me.lbl携帯電話.AutoSize = True
        Me.lbl携帯電話.Location = New System.Drawing.Point(20, 262)
        Me.lbl携帯電話.Name = "lbl携帯電話"
        Me.lbl携帯電話.Size = New System.Drawing.Size(70, 12)
        Me.lbl携帯電話.TabIndex = 31
        Me.lbl携帯電話.Text = "携帯電話"
        '
        'cmb携帯電話
        '
        Me.cmb携帯電話.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb携帯電話.FormattingEnabled = True
        Me.cmb携帯電話.Location = New System.Drawing.Point(96, 258)
        Me.cmb携帯電話.Name = "cmb携帯電話"
        Me.cmb携帯電話.Size = New System.Drawing.Size(150, 20)
        Me.cmb携帯電話.TabIndex = 32
        '
        'lblメール
        '
        Me.lblメール.AutoSize = True
        Me.lblメール.Location = New System.Drawing.Point(260, 262)
        Me.lblメール.Name = "lblメール"
        Me.lblメール.Size = New System.Drawing.Size(70, 12)
        Me.lblメール.TabIndex = 33
        Me.lblメール.Text = "メール"
        '
        'cmbメール
        '
        Me.cmbメール.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbメール.FormattingEnabled = True
        Me.cmbメール.Location = New System.Drawing.Point(336, 258)
        Me.cmbメール.Name = "cmbメール"
        Me.cmbメール.Size = New System.Drawing.Size(150, 20)
        Me.cmbメール.TabIndex = 34
        '
        'lbl検索用文字
        '
        Me.lbl検索用文字.AutoSize = True
        Me.lbl検索用文字.Location = New System.Drawing.Point(20, 288)
        Me.lbl検索用文字.Name = "lbl検索用文字"
        Me.lbl検索用文字.Size = New System.Drawing.Size(70, 12)
        Me.lbl検索用文字.TabIndex = 35
        Me.lbl検索用文字.Text = "検索用文字"
        '
        'cmb検索用文字
        '
        Me.cmb検索用文字.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb検索用文字.FormattingEnabled = True
        Me.cmb検索用文字.Location = New System.Drawing.Point(96, 284)
        Me.cmb検索用文字.Name = "cmb検索用文字"
        Me.cmb検索用文字.Size = New System.Drawing.Size(150, 20)
        Me.cmb検索用文字.TabIndex = 36
        '
        'lbl一覧注釈
        '
        Me.lbl一覧注釈.AutoSize = True
        Me.lbl一覧注釈.Location = New System.Drawing.Point(260, 288)
        Me.lbl一覧注釈.Name = "lbl一覧注釈"
        Me.lbl一覧注釈.Size = New System.Drawing.Size(70, 12)
        Me.lbl一覧注釈.TabIndex = 37
        Me.lbl一覧注釈.Text = "一覧注釈"
        '
        'cmb一覧注釈
        '
        Me.cmb一覧注釈.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb一覧注釈.FormattingEnabled = True
        Me.cmb一覧注釈.Location = New System.Drawing.Point(336, 284)
        Me.cmb一覧注釈.Name = "cmb一覧注釈"
        Me.cmb一覧注釈.Size = New System.Drawing.Size(150, 20)
        Me.cmb一覧注釈.TabIndex = 38
        '
        'lblメモ
        '
        Me.lblメモ.AutoSize = True
        Me.lblメモ.Location = New System.Drawing.Point(20, 314)
        Me.lblメモ.Name = "lblメモ"
        Me.lblメモ.Size = New System.Drawing.Size(70, 12)
        Me.lblメモ.TabIndex = 39
        Me.lblメモ.Text = "メモ"
        '
        'cmbメモ
        '
        Me.cmbメモ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbメモ.FormattingEnabled = True
        Me.cmbメモ.Location = New System.Drawing.Point(96, 310)
        Me.cmbメモ.Name = "cmbメモ"
        Me.cmbメモ.Size = New System.Drawing.Size(150, 20)
        Me.cmbメモ.TabIndex = 40
        '
        'btnインポート
        '
        Me.btnインポート.Location = New System.Drawing.Point(292, 344)
        Me.btnインポート.Name = "btnインポート"
        Me.btnインポート.Size = New System.Drawing.Size(88, 28)
        Me.btnインポート.TabIndex = 41
        Me.btnインポート.Text = "インポート"
        Me.btnインポート.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.Location = New System.Drawing.Point(386, 344)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(88, 28)
        Me.btn戻る.TabIndex = 42
        Me.btn戻る.Text = "戻る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 388)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btnインポート)
        Me.Controls.Add(Me.cmbメモ)
        Me.Controls.Add(Me.lblメモ)
        Me.Controls.Add(Me.cmb一覧注釈)
        Me.Controls.Add(Me.lbl一覧注釈)
        Me.Controls.Add(Me.cmb検索用文字)
        Me.Controls.Add(Me.lbl検索用文字)
        Me.Controls.Add(Me.cmbメール)
        Me.Controls.Add(Me.lblメール)
        Me.Controls.Add(Me.cmb携帯電話)
        Me.Controls.Add(Me.lbl携帯電話)
        Me.Controls.Add(Me.cmbFAX番号)
        Me.Controls.Add(Me.lblFAX番号)
        Me.Controls.Add(Me.cmb電話番号)
        Me.Controls.Add(Me.lbl電話番号)
        Me.Controls.Add(Me.cmb敬称)
        Me.Controls.Add(Me.lbl敬称)
        Me.Controls.Add(Me.cmb担当者)
        Me.Controls.Add(Me.lbl担当者)
        Me.Controls.Add(Me.cmb住所２)
        Me.Controls.Add(Me.lbl住所２)
        Me.Controls.Add(Me.cmb住所１)
        Me.Controls.Add(Me.lbl住所１)
        Me.Controls.Add(Me.cmb郵便番号)
        Me.Controls.Add(Me.lbl郵便番号)
        Me.Controls.Add(Me.cmb名称２)
        Me.Controls.Add(Me.lbl名称２)
        Me.Controls.Add(Me.cmb名称１)
        Me.Controls.Add(Me.lbl名称１)
        Me.Controls.Add(Me.cmbカナ２)
        Me.Controls.Add(Me.lblカナ２)
        Me.Controls.Add(Me.cmbカナ１)
        Me.Controls.Add(Me.lblカナ１)
        Me.Controls.Add(Me.cmb小分類)
        Me.Controls.Add(Me.lbl小分類)
        Me.Controls.Add(Me.cmb中分類)
        Me.Controls.Add(Me.lbl中分類)
        Me.Controls.Add(Me.cmb大分類)
        Me.Controls.Add(Me.lbl大分類)
        Me.Controls.Add(Me.btnファイル選択)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "インポート"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox
    Friend WithEvents btnファイル選択 As System.Windows.Forms.Button
    Friend WithEvents lbl大分類 As System.Windows.Forms.Label
    Friend WithEvents cmb大分類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中分類 As System.Windows.Forms.Label
    Friend WithEvents cmb中分類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl小分類 As System.Windows.Forms.Label
    Friend WithEvents cmb小分類 As System.Windows.Forms.ComboBox
    Friend WithEvents lblカナ１ As System.Windows.Forms.Label
    Friend WithEvents cmbカナ１ As System.Windows.Forms.ComboBox
    Friend WithEvents lblカナ２ As System.Windows.Forms.Label
    Friend WithEvents cmbカナ２ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl名称１ As System.Windows.Forms.Label
    Friend WithEvents cmb名称１ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl名称２ As System.Windows.Forms.Label
    Friend WithEvents cmb名称２ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl郵便番号 As System.Windows.Forms.Label
    Friend WithEvents cmb郵便番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl住所１ As System.Windows.Forms.Label
    Friend WithEvents cmb住所１ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl住所２ As System.Windows.Forms.Label
    Friend WithEvents cmb住所２ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl担当者 As System.Windows.Forms.Label
    Friend WithEvents cmb担当者 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl敬称 As System.Windows.Forms.Label
    Friend WithEvents cmb敬称 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl電話番号 As System.Windows.Forms.Label
    Friend WithEvents cmb電話番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFAX番号 As System.Windows.Forms.Label
    Friend WithEvents cmbFAX番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl携帯電話 As System.Windows.Forms.Label
    Friend WithEvents cmb携帯電話 As System.Windows.Forms.ComboBox
    Friend WithEvents lblメール As System.Windows.Forms.Label
    Friend WithEvents cmbメール As System.Windows.Forms.ComboBox
    Friend WithEvents lbl検索用文字 As System.Windows.Forms.Label
    Friend WithEvents cmb検索用文字 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl一覧注釈 As System.Windows.Forms.Label
    Friend WithEvents cmb一覧注釈 As System.Windows.Forms.ComboBox
    Friend WithEvents lblメモ As System.Windows.Forms.Label
    Friend WithEvents cmbメモ As System.Windows.Forms.ComboBox
    Friend WithEvents btnインポート As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
