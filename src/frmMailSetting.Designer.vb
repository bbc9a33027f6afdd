<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailSetting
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
        Me.txtSMTP = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtアカウント = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtポート番号 = New System.Windows.Forms.TextBox
        Me.btn設定 = New System.Windows.Forms.Button
        Me.txtパスワード = New System.Windows.Forms.MaskedTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtサイン用罫線 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtSMTP
        '
        Me.txtSMTP.Location = New System.Drawing.Point(164, 28)
        Me.txtSMTP.Name = "txtSMTP"
        Me.txtSMTP.Size = New System.Drawing.Size(163, 19)
        Me.txtSMTP.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "送信メールサーバー(SMTP)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(93, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "アカウント名"
        '
        'txtアカウント
        '
        Me.txtアカウント.Location = New System.Drawing.Point(164, 63)
        Me.txtアカウント.Name = "txtアカウント"
        Me.txtアカウント.Size = New System.Drawing.Size(163, 19)
        Me.txtアカウント.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(102, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "パスワード"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "送信サーバーのポート番号"
        '
        'txtポート番号
        '
        Me.txtポート番号.Location = New System.Drawing.Point(164, 139)
        Me.txtポート番号.Name = "txtポート番号"
        Me.txtポート番号.Size = New System.Drawing.Size(163, 19)
        Me.txtポート番号.TabIndex = 6
        '
        'btn設定
        '
        Me.btn設定.Location = New System.Drawing.Point(252, 218)
        Me.btn設定.Name = "btn設定"
        Me.btn設定.Size = New System.Drawing.Size(75, 23)
        Me.btn設定.TabIndex = 8
        Me.btn設定.Text = "設定"
        Me.btn設定.UseVisualStyleBackColor = True
        '
        'txtパスワード
        '
        Me.txtパスワード.Location = New System.Drawing.Point(164, 101)
        Me.txtパスワード.Name = "txtパスワード"
        Me.txtパスワード.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtパスワード.ResetOnPrompt = False
        Me.txtパスワード.Size = New System.Drawing.Size(163, 19)
        Me.txtパスワード.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "送信者サイン用罫線"
        '
        'txtサイン用罫線
        '
        Me.txtサイン用罫線.Location = New System.Drawing.Point(25, 182)
        Me.txtサイン用罫線.Name = "txtサイン用罫線"
        Me.txtサイン用罫線.Size = New System.Drawing.Size(302, 19)
        Me.txtサイン用罫線.TabIndex = 10
        Me.txtサイン用罫線.Tag = "送信者サイン用罫線が登録されていると捜査員者のサインが自動で入力されます"
        '
        'frmMailSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 254)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtサイン用罫線)
        Me.Controls.Add(Me.txtパスワード)
        Me.Controls.Add(Me.btn設定)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtポート番号)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtアカウント)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSMTP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMailSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メール設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtアカウント As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtポート番号 As System.Windows.Forms.TextBox
    Friend WithEvents btn設定 As System.Windows.Forms.Button
    Friend WithEvents txtパスワード As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtサイン用罫線 As System.Windows.Forms.TextBox
End Class
