''' <summary>Print memo phrases and phrase editing.</summary>
Public Class PhraseTests

    <Fact>
    Public Sub AMemoIsSavedForTheRecipientAndAPhraseIsQuoted()
        Run(Sub()
                Reset()
                Dim recipient = AddContact("山田商店")
                Dim other = AddContact("鈴木")
                ' The recipient already has a メール phrase and another contact has a 単票 phrase. The
                ' dialog below must list neither, only the new memo.
                Execute("INSERT INTO T_住所録定型文 (No, 分類, 定型文) VALUES (@p0, 'メール', 'メールの文')", recipient)
                Execute("INSERT INTO T_住所録定型文 (No, 分類, 定型文) VALUES (@p0, '単票', '他の人の文')", other)
                Dim main = StartMain()
                main.tp名簿.SelectedTab = main.tp印刷
                ' The memo is saved for the contact whose No starts txt発送先.
                main.txt発送先.Text = recipient & ": 山田商店"
                main.txt印刷用メモ.Text = "いつもお世話になっております"
                main.btnメモ登録.PerformClick()
                Assert.Equal({"メモを追加しました"}, Messages)
                Dim phrases As String() = Nothing
                OnDialog(Sub(f)
                             Dim phrase = CType(f, frmTeikeibun)
                             phrases = phrase.dgv定型文.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("定型文").Value)).ToArray()
                             phrase.dgv定型文.CurrentCell = phrase.dgv定型文("引用", 0)
                             ' Clicking the 引用 cell of row 0 adds the memo to the memo box, which
                             ' already holds it, so the memo then appears twice.
                             Raise(phrase, "dgv定型文_CellClick", phrase.dgv定型文, New DataGridViewCellEventArgs(phrase.引用.Index, 0))
                         End Sub)
                main.btnメモ引用.PerformClick()
                Assert.Equal({"いつもお世話になっております"}, phrases)
                Assert.Equal("いつもお世話になっておりますいつもお世話になっております", main.txt印刷用メモ.Text)
                ' With txt発送先 empty and the No placed in txtメールNo, the dialog is expected to open
                ' on the 単票 category.
                main.txt発送先.Text = ""
                main.txtメールNo.Text = CStr(recipient)
                Dim category As String = Nothing
                OnDialog(Sub(f)
                             category = CType(f, frmTeikeibun).cmb分類.Text
                             f.Close()
                         End Sub)
                main.btnメモ引用.PerformClick()
                Assert.Equal("単票", category)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEditedPhraseIsSavedAndDeleteAsksFirst()
        Run(Sub()
                Reset()
                Dim no = AddContact("山田商店")
                ' The contact gets three 単票 phrases. The メール phrase inserted next belongs to
                ' another contact.
                For Each phraseText In {"一つ目", "二つ目", "三つ目"}
                    Execute("INSERT INTO T_住所録定型文 (No, 分類, 定型文) VALUES (@p0, '単票', @p1)", no, phraseText)
                Next
                Execute("INSERT INTO T_住所録定型文 (No, 分類, 定型文) VALUES (@p0, 'メール', 'メールの文')", AddContact("鈴木"))
                Dim main = StartMain()
                OnDialog(Sub(f)
                             Dim phrase = CType(f, frmTeikeibun)
                             Dim grid = phrase.dgv定型文
                             ' Choosing this contact's No limits the grid to its own three 単票
                             ' phrases.
                             phrase.cmbNo.SelectedIndex = phrase.cmbNo.FindStringExact(CStr(no))
                             Assert.Equal(3, grid.RowCount)
                             grid("定型文", 0).Value = "書き直した文"
                             grid.CurrentCell = grid("定型文", 0)
                             ' Changing a cell's value in code does not raise CellEndEdit, so the
                             ' handler is called directly to save row 0.
                             Raise(phrase, "dgv定型文_CellEndEdit", grid, New DataGridViewCellEventArgs(grid.Columns("定型文").Index, 0))
                             ' The first pass answers OK and deletes row 1 (二つ目). The second pass
                             ' answers Cancel for the new row 1 (三つ目), which is kept.
                             For Each result In {DialogResult.OK, DialogResult.Cancel}
                                 Answer(result)
                                 grid.CurrentCell = grid("削除", 1)
                                 Raise(phrase, "dgv定型文_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("削除").Index, 1))
                             Next
                             ' 三つ目 is removed by another user while it is being edited.
                             Execute("DELETE FROM T_住所録定型文 WHERE 定型文 = '三つ目'")
                             ' Editing the row whose record was deleted must not write it back;
                             ' the final query finds only the rewritten phrase.
                             grid("定型文", 1).Value = "消された文"
                             grid.CurrentCell = grid("定型文", 1)
                             Raise(phrase, "dgv定型文_CellEndEdit", grid, New DataGridViewCellEventArgs(grid.Columns("定型文").Index, 1))
                             ' Switching to メール while this contact is still chosen shows no rows,
                             ' because the only メール phrase belongs to the other contact.
                             phrase.cmb分類.SelectedIndex = phrase.cmb分類.FindStringExact("メール")
                             Assert.Equal(0, grid.RowCount)
                             phrase.Close()
                         End Sub)
                main.定型文編集ToolStripMenuItem.PerformClick()
                ' ORDER BY コード keeps the result order fixed. Only 書き直した文 is left, since 二つ目 was
                ' deleted and 三つ目 was removed outside the form.
                Assert.Equal({"書き直した文"}, Query("SELECT 定型文 FROM T_住所録定型文 WHERE No = @p0 ORDER BY コード", no).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
                Assert.Equal({"選択されている定型文を削除してもよろしいですか", "削除しました", "選択されている定型文を削除してもよろしいですか", "キャンセルしました"}, Messages)
            End Sub)
    End Sub
End Class
