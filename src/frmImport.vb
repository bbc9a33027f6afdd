Imports Microsoft.VisualBasic.FileIO

Public Class frmImport

    Private Sub btnファイル選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnファイル選択.Click
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        ' The "*.csv" start name and FilterIndex 1 open the dialog on the CSV filter;
        ' CheckFileExists keeps a missing path from returning OK.
        ofd.FileName = "*.csv"
        ofd.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "読み込むCSVファイルを指定してください"
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = True

        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The path goes into txtDirectory before 項目設定 runs, because that method opens the file
            ' named in this box.
            txtDirectory.Text = ofd.FileName
            項目設定()
        End If
    End Sub

    ''' <summary>
    ''' Lists a blank item and "N:field" for each field of the CSV's first line in every combo, so
    ''' that frmDataImport reads N, the 0-based column, before the first colon.
    ''' </summary>
    Private Sub 項目設定()
        ' Starts empty so that an empty file leaves each combo with only the blank item.
        Dim fields As String() = New String() {}
        ' The file is decoded as Shift_JIS, and only its first record is read, whether it holds
        ' headers or data.
        Using MyReader As New TextFieldParser(txtDirectory.Text, System.Text.Encoding.GetEncoding("Shift_JIS"))
            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")
            If Not MyReader.EndOfData Then
                fields = MyReader.ReadFields()
            End If
        End Using

        For Each cmb As ComboBox In New ComboBox() {cmb大分類, cmb中分類, cmb小分類, cmbカナ１, cmbカナ２, cmb名称１, cmb名称２, _
                cmb郵便番号, cmb住所１, cmb住所２, cmb担当者, cmb敬称, cmb電話番号, cmbFAX番号, cmb携帯電話, _
                cmbメール, cmb検索用文字, cmb一覧注釈, cmbメモ}
            cmb.Items.Clear()
            cmb.Items.Add("")
            For i As Integer = 0 To fields.Length - 1
                ' For a first line "名称,住所" each combo lists "", "0:名称" and "1:住所".
                cmb.Items.Add(i & ":" & fields(i))
            Next
            ' Index 0 is the blank item, so every field starts unmapped.
            cmb.SelectedIndex = 0
        Next
    End Sub

    Private Sub btnインポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnインポート.Click
        frmDataImport.ShowDialog()
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub frmImport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
