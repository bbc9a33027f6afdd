<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTeikeibun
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbNo = New System.Windows.Forms.ComboBox
        Me.dgv定型文 = New System.Windows.Forms.DataGridView
        Me.コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.削除 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.分類 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.定型文 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.引用 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.cmb分類 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        CType(Me.dgv定型文, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNo
        '
        Me.cmbNo.FormattingEnabled = True
        Me.cmbNo.Location = New System.Drawing.Point(76, 17)
        Me.cmbNo.Name = "cmbNo"
        Me.cmbNo.Size = New System.Drawing.Size(72, 20)
        Me.cmbNo.TabIndex = 0
        '
        'dgv定型文
        '
        Me.dgv定型文.AllowUserToAddRows = False
        Me.dgv定型文.AllowUserToDeleteRows = False
        Me.dgv定型文.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv定型文.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.コード, Me.削除, Me.No, Me.分類, Me.定型文, Me.引用})
        Me.dgv定型文.Location = New System.Drawing.Point(12, 57)
        Me.dgv定型文.Name = "dgv定型文"
        Me.dgv定型文.RowHeadersVisible = False
        Me.dgv定型文.RowTemplate.Height = 21
        Me.dgv定型文.Size = New System.Drawing.Size(603, 517)
        Me.dgv定型文.TabIndex = 1
        '
        'コード
        '
        Me.コード.DataPropertyName = "コード"
        Me.コード.HeaderText = "コード"
        Me.コード.Name = "コード"
        Me.コード.ReadOnly = True
        Me.コード.Visible = False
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
        Me.削除.Width = 40
        '
        'No
        '
        Me.No.DataPropertyName = "No"
        Me.No.HeaderText = "No"
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Width = 50
        '
        '分類
        '
        Me.分類.DataPropertyName = "分類"
        Me.分類.HeaderText = "分類"
        Me.分類.Name = "分類"
        Me.分類.ReadOnly = True
        Me.分類.Width = 50
        '
        '定型文
        '
        Me.定型文.DataPropertyName = "定型文"
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.定型文.DefaultCellStyle = DataGridViewCellStyle2
        Me.定型文.HeaderText = "定型文  (改行は[Shift]+[Enter])"
        Me.定型文.Name = "定型文"
        Me.定型文.Width = 400
        '
        '引用
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        Me.引用.DefaultCellStyle = DataGridViewCellStyle3
        Me.引用.HeaderText = ""
        Me.引用.Name = "引用"
        Me.引用.ReadOnly = True
        Me.引用.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.引用.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.引用.Text = "引用"
        Me.引用.UseColumnTextForButtonValue = True
        Me.引用.Width = 40
        '
        'cmb分類
        '
        Me.cmb分類.FormattingEnabled = True
        Me.cmb分類.Location = New System.Drawing.Point(217, 17)
        Me.cmb分類.Name = "cmb分類"
        Me.cmb分類.Size = New System.Drawing.Size(87, 20)
        Me.cmb分類.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "No."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "分類"
        '
        'btn戻る
        '
        Me.btn戻る.Location = New System.Drawing.Point(540, 9)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(75, 23)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'frmTeikeibun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 586)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb分類)
        Me.Controls.Add(Me.dgv定型文)
        Me.Controls.Add(Me.cmbNo)
        Me.Name = "frmTeikeibun"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "定型文編集"
        CType(Me.dgv定型文, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbNo As System.Windows.Forms.ComboBox
    Friend WithEvents dgv定型文 As System.Windows.Forms.DataGridView
    Friend WithEvents cmb分類 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 削除 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 分類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 定型文 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 引用 As System.Windows.Forms.DataGridViewButtonColumn
End Class
