<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdd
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
        Me.cmb小分類 = New System.Windows.Forms.ComboBox()
        Me.cmb中分類 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb大分類 = New System.Windows.Forms.ComboBox()
        Me.txtカナ = New System.Windows.Forms.TextBox()
        Me.txt名称 = New System.Windows.Forms.TextBox()
        Me.txt郵便 = New System.Windows.Forms.MaskedTextBox()
        Me.txt住所１ = New System.Windows.Forms.TextBox()
        Me.txt住所２ = New System.Windows.Forms.TextBox()
        Me.txt担当者 = New System.Windows.Forms.TextBox()
        Me.txt敬称 = New System.Windows.Forms.TextBox()
        Me.txtメール = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn登録 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt検索用文字列 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt一覧用注釈 = New System.Windows.Forms.TextBox()
        Me.txtメモ = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btn日付 = New System.Windows.Forms.Button()
        Me.txt電話番号 = New System.Windows.Forms.TextBox()
        Me.txt携帯番号 = New System.Windows.Forms.TextBox()
        Me.txtFAX番号 = New System.Windows.Forms.TextBox()
        Me.btn登録せず戻る = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt差出人番号 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cmb小分類
        '
        Me.cmb小分類.FormattingEnabled = True
        Me.cmb小分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb小分類.Location = New System.Drawing.Point(65, 66)
        Me.cmb小分類.MaxLength = 10
        Me.cmb小分類.Name = "cmb小分類"
        Me.cmb小分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb小分類.TabIndex = 16
        '
        'cmb中分類
        '
        Me.cmb中分類.FormattingEnabled = True
        Me.cmb中分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb中分類.Location = New System.Drawing.Point(65, 40)
        Me.cmb中分類.MaxLength = 10
        Me.cmb中分類.Name = "cmb中分類"
        Me.cmb中分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb中分類.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "小分類"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "中分類"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "大分類"
        '
        'cmb大分類
        '
        Me.cmb大分類.FormattingEnabled = True
        Me.cmb大分類.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmb大分類.Items.AddRange(New Object() {"個人", "組織"})
        Me.cmb大分類.Location = New System.Drawing.Point(65, 14)
        Me.cmb大分類.MaxLength = 10
        Me.cmb大分類.Name = "cmb大分類"
        Me.cmb大分類.Size = New System.Drawing.Size(88, 20)
        Me.cmb大分類.TabIndex = 11
        '
        'txtカナ
        '
        Me.txtカナ.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtカナ.Location = New System.Drawing.Point(65, 101)
        Me.txtカナ.MaxLength = 50
        Me.txtカナ.Name = "txtカナ"
        Me.txtカナ.Size = New System.Drawing.Size(235, 19)
        Me.txtカナ.TabIndex = 17
        '
        'txt名称
        '
        Me.txt名称.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt名称.Location = New System.Drawing.Point(65, 126)
        Me.txt名称.MaxLength = 50
        Me.txt名称.Name = "txt名称"
        Me.txt名称.Size = New System.Drawing.Size(235, 19)
        Me.txt名称.TabIndex = 18
        '
        'txt郵便
        '
        Me.txt郵便.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt郵便.Location = New System.Drawing.Point(65, 161)
        Me.txt郵便.Mask = "000-0000"
        Me.txt郵便.Name = "txt郵便"
        Me.txt郵便.Size = New System.Drawing.Size(76, 19)
        Me.txt郵便.TabIndex = 19
        Me.txt郵便.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txt住所１
        '
        Me.txt住所１.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt住所１.Location = New System.Drawing.Point(65, 186)
        Me.txt住所１.MaxLength = 50
        Me.txt住所１.Name = "txt住所１"
        Me.txt住所１.Size = New System.Drawing.Size(235, 19)
        Me.txt住所１.TabIndex = 20
        '
        'txt住所２
        '
        Me.txt住所２.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt住所２.Location = New System.Drawing.Point(65, 211)
        Me.txt住所２.MaxLength = 50
        Me.txt住所２.Name = "txt住所２"
        Me.txt住所２.Size = New System.Drawing.Size(235, 19)
        Me.txt住所２.TabIndex = 21
        '
        'txt担当者
        '
        Me.txt担当者.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt担当者.Location = New System.Drawing.Point(65, 236)
        Me.txt担当者.MaxLength = 50
        Me.txt担当者.Name = "txt担当者"
        Me.txt担当者.Size = New System.Drawing.Size(142, 19)
        Me.txt担当者.TabIndex = 22
        '
        'txt敬称
        '
        Me.txt敬称.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt敬称.Location = New System.Drawing.Point(248, 236)
        Me.txt敬称.MaxLength = 10
        Me.txt敬称.Name = "txt敬称"
        Me.txt敬称.Size = New System.Drawing.Size(52, 19)
        Me.txt敬称.TabIndex = 23
        '
        'txtメール
        '
        Me.txtメール.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtメール.Location = New System.Drawing.Point(65, 341)
        Me.txtメール.MaxLength = 100
        Me.txtメール.Name = "txtメール"
        Me.txtメール.Size = New System.Drawing.Size(235, 19)
        Me.txtメール.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 12)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "カナ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "名称"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(42, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "〒"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 189)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 12)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "住所１"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 12)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "住所２"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "担当者"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(213, 239)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "敬称"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 269)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "電話番号"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 319)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "携帯番号"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 294)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 12)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "FAX番号"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(22, 344)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 12)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "メール"
        '
        'btn登録
        '
        Me.btn登録.Location = New System.Drawing.Point(276, 473)
        Me.btn登録.Name = "btn登録"
        Me.btn登録.Size = New System.Drawing.Size(51, 38)
        Me.btn登録.TabIndex = 40
        Me.btn登録.Text = "登録"
        Me.btn登録.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 381)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "検索用文字列"
        '
        'txt検索用文字列
        '
        Me.txt検索用文字列.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt検索用文字列.Location = New System.Drawing.Point(83, 378)
        Me.txt検索用文字列.MaxLength = 50
        Me.txt検索用文字列.Name = "txt検索用文字列"
        Me.txt検索用文字列.Size = New System.Drawing.Size(217, 19)
        Me.txt検索用文字列.TabIndex = 28
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 406)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "一覧用注釈"
        '
        'txt一覧用注釈
        '
        Me.txt一覧用注釈.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt一覧用注釈.Location = New System.Drawing.Point(83, 403)
        Me.txt一覧用注釈.MaxLength = 10
        Me.txt一覧用注釈.Name = "txt一覧用注釈"
        Me.txt一覧用注釈.Size = New System.Drawing.Size(70, 19)
        Me.txt一覧用注釈.TabIndex = 29
        '
        'txtメモ
        '
        Me.txtメモ.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtメモ.Location = New System.Drawing.Point(8, 442)
        Me.txtメモ.Multiline = True
        Me.txtメモ.Name = "txtメモ"
        Me.txtメモ.Size = New System.Drawing.Size(259, 69)
        Me.txtメモ.TabIndex = 30
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 428)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 12)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "メモ"
        '
        'btn日付
        '
        Me.btn日付.Location = New System.Drawing.Point(266, 442)
        Me.btn日付.Name = "btn日付"
        Me.btn日付.Size = New System.Drawing.Size(38, 19)
        Me.btn日付.TabIndex = 47
        Me.btn日付.Text = "日付"
        Me.btn日付.UseVisualStyleBackColor = True
        '
        'txt電話番号
        '
        Me.txt電話番号.Location = New System.Drawing.Point(65, 266)
        Me.txt電話番号.MaxLength = 14
        Me.txt電話番号.Name = "txt電話番号"
        Me.txt電話番号.Size = New System.Drawing.Size(100, 19)
        Me.txt電話番号.TabIndex = 24
        '
        'txt携帯番号
        '
        Me.txt携帯番号.Location = New System.Drawing.Point(65, 316)
        Me.txt携帯番号.MaxLength = 14
        Me.txt携帯番号.Name = "txt携帯番号"
        Me.txt携帯番号.Size = New System.Drawing.Size(100, 19)
        Me.txt携帯番号.TabIndex = 26
        '
        'txtFAX番号
        '
        Me.txtFAX番号.Location = New System.Drawing.Point(65, 291)
        Me.txtFAX番号.MaxLength = 14
        Me.txtFAX番号.Name = "txtFAX番号"
        Me.txtFAX番号.Size = New System.Drawing.Size(100, 19)
        Me.txtFAX番号.TabIndex = 25
        '
        'btn登録せず戻る
        '
        Me.btn登録せず戻る.Location = New System.Drawing.Point(224, 12)
        Me.btn登録せず戻る.Name = "btn登録せず戻る"
        Me.btn登録せず戻る.Size = New System.Drawing.Size(96, 23)
        Me.btn登録せず戻る.TabIndex = 48
        Me.btn登録せず戻る.Text = "登録せず戻る"
        Me.btn登録せず戻る.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(164, 406)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 108
        Me.Label35.Text = "差出人番号"
        '
        'txt差出人番号
        '
        Me.txt差出人番号.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt差出人番号.Location = New System.Drawing.Point(230, 403)
        Me.txt差出人番号.MaxLength = 5
        Me.txt差出人番号.Name = "txt差出人番号"
        Me.txt差出人番号.Size = New System.Drawing.Size(70, 19)
        Me.txt差出人番号.TabIndex = 109
        Me.txt差出人番号.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 520)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txt差出人番号)
        Me.Controls.Add(Me.btn登録せず戻る)
        Me.Controls.Add(Me.txtFAX番号)
        Me.Controls.Add(Me.txt携帯番号)
        Me.Controls.Add(Me.txt電話番号)
        Me.Controls.Add(Me.btn日付)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtメモ)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txt一覧用注釈)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txt検索用文字列)
        Me.Controls.Add(Me.btn登録)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtメール)
        Me.Controls.Add(Me.txt敬称)
        Me.Controls.Add(Me.txt担当者)
        Me.Controls.Add(Me.txt住所２)
        Me.Controls.Add(Me.txt住所１)
        Me.Controls.Add(Me.txt郵便)
        Me.Controls.Add(Me.txt名称)
        Me.Controls.Add(Me.txtカナ)
        Me.Controls.Add(Me.cmb小分類)
        Me.Controls.Add(Me.cmb中分類)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb大分類)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAdd"
        Me.Text = "新規データ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmb小分類 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb中分類 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb大分類 As System.Windows.Forms.ComboBox
    Friend WithEvents txtカナ As System.Windows.Forms.TextBox
    Friend WithEvents txt名称 As System.Windows.Forms.TextBox
    Friend WithEvents txt郵便 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt住所１ As System.Windows.Forms.TextBox
    Friend WithEvents txt住所２ As System.Windows.Forms.TextBox
    Friend WithEvents txt担当者 As System.Windows.Forms.TextBox
    Friend WithEvents txt敬称 As System.Windows.Forms.TextBox
    Friend WithEvents txtメール As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btn登録 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt検索用文字列 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt一覧用注釈 As System.Windows.Forms.TextBox
    Friend WithEvents txtメモ As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btn日付 As System.Windows.Forms.Button
    Friend WithEvents txt電話番号 As System.Windows.Forms.TextBox
    Friend WithEvents txt携帯番号 As System.Windows.Forms.TextBox
    Friend WithEvents txtFAX番号 As System.Windows.Forms.TextBox
    Friend WithEvents btn登録せず戻る As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txt差出人番号 As System.Windows.Forms.TextBox
End Class
