Partial Module Excel_Export
    Partial Public Class Form1
        Inherits System.Windows.Forms.Form

        'フォームは dispose からクリーンアップするためにオーバーライドします。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        ' Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        ' Windows フォーム デザイナを使って変更してください。  
        ' コード エディットを使って変更しないでください。
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Private Sub InitializeComponent()
            Me.Button1 = New System.Windows.Forms.Button
            Me.SuspendLayout()
            '
            'Button1
            '
            Me.Button1.Location = New System.Drawing.Point(24, 16)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(280, 56)
            Me.Button1.TabIndex = 0
            Me.Button1.Text = "印　刷"
            '
            'Form1
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
            Me.ClientSize = New System.Drawing.Size(328, 94)
            Me.Controls.Add(Me.Button1)
            Me.Name = "Form1"
            Me.Text = "エクセルを使用した帳票印刷のサンプル"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Module
