''' <summary>Contacts: new, detail, update and the inactive view.</summary>
Public Class ContactTests

    ''' <summary>
    ''' Finds the row by its No cell rather than by position, so the contact is found whatever order
    ''' the list is in. LINQ First throws if no listed row has that No.
    ''' </summary>
    Private Shared Sub ClickRow(main As frmMain, no As Integer)
        Dim row = main.dgv住所一覧.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("No").Value) = no)
        main.dgv住所一覧.CurrentCell = row.Cells("名称")
        ' The handler is raised by name instead of by a real click, so CurrentCell is set first
        ' for whatever in it reads the current row. The event arguments always carry column index
        ' 2, whichever column is current.
        Raise(main, "dgv住所一覧_CellClick", main.dgv住所一覧, New DataGridViewCellEventArgs(2, row.Index))
    End Sub

    <Fact>
    Public Sub ANewContactIsSavedAndListed()
        Run(Sub()
                Reset()
                Dim main = StartMain()
                ' The dialog handler is set up before the 新規登録 click that opens frmAdd. From
                ' inside the dialog it fills 名称 and カナ and presses 登録.
                OnDialog(Sub(f)
                             Dim add = CType(f, frmAdd)
                             add.txt名称.Text = "田中花子"
                             add.txtカナ.Text = "タナカハナコ"
                             add.btn登録.PerformClick()
                         End Sub)
                main.btn新規登録.PerformClick()
                ' Contains only checks that 登録完了 appeared among the shown messages, not where it
                ' appeared.
                Assert.Contains("登録完了", Messages)
                ' The grid and txt件数 are checked only after 再表示. txt件数 holds the row count as
                ' text: "1" after Reset and one registration.
                main.btn再表示.PerformClick()
                Assert.Equal("1", main.txt件数.Text)
                Assert.Equal("田中花子", main.dgv住所一覧.Rows(0).Cells("名称").Value)
                ' カナ is read back from T_住所録 to show that the value typed in the dialog reached
                ' the database, not only the grid.
                Assert.Equal("タナカハナコ", Query("SELECT カナ FROM T_住所録 WHERE 名称 = @p0", "田中花子").Rows(0)(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub ANewContactNeedsANameAndADuplicateNameAsks()
        Run(Sub()
                Reset()
                AddContact("田中花子")
                Dim main = StartMain()
                OnDialog(Sub(f)
                             Dim add = CType(f, frmAdd)
                             ' 登録 is pressed first with 名称 empty, then with a name that AddContact
                             ' already stored, so the two presses produce the required-field
                             ' message and then the duplicate question.
                             add.btn登録.PerformClick()
                             add.txt名称.Text = "田中花子"
                             ' The No answer is given before the press that asks, so the duplicate
                             ' question is declined and nothing is saved.
                             Answer(DialogResult.No)
                             add.btn登録.PerformClick()
                             add.btn登録せず戻る.PerformClick()
                         End Sub)
                main.btn新規登録.PerformClick()
                ' The exact sequence of three messages is asserted, so any extra or reordered
                ' prompt fails the test.
                Assert.Equal({"名称は必須項目です", "田中花子の住所録がすでに登録されています。" & vbCrLf & "登録を続けますか？", "登録をキャンセルしました"}, Messages)
                ' Only the contact added before StartMain is in the table: one row.
                Assert.Equal(1, Query("SELECT No FROM T_住所録").Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClickingARowShowsEveryFieldAndTheDateGoesAboveTheMemo()
        Run(Sub()
                Reset()
                Dim no = AddContact("山田商店", kana:="ヤマダ", note:="取引先", category:="仕事", mail:="yamada@example.com")
                ' メモ and 差出人番号 are written directly by SQL. 差出人番号 is stored as the text "5" and is
                ' expected back unchanged in txt差出人番号.
                Execute("UPDATE T_住所録 SET メモ = @p0, 差出人番号 = @p1 WHERE No = @p2", "古いメモ", "5", no)
                Dim main = StartMain()
                ClickRow(main, no)
                Assert.Equal(CStr(no), main.txtNo.Text)
                Assert.Equal("仕事", main.cmb詳細大分類.Text)
                Assert.Equal("ヤマダ", main.txtカナ.Text)
                ' No address is passed to AddContact, so 東京都 is the value AddContact stores for
                ' every contact. The export test expects the same address fields.
                Assert.Equal("東京都", main.txt住所１.Text)
                Assert.Equal("yamada@example.com", main.txtメール.Text)
                Assert.Equal("取引先", main.txt一覧用注釈.Text)
                Assert.Equal("5", main.txt差出人番号.Text)
                Assert.False(main.chk無効.Checked)
                ' btn日付 puts today's date as yyyy/MM/dd, a space and a CR LF before the existing
                ' メモ. With 古いメモ the box then reads the date, a space, a new line and 古いメモ.
                main.btn日付.PerformClick()
                Assert.Equal(Date.Now.ToString("yyyy/MM/dd") & " " & vbCrLf & "古いメモ", main.txtメモ.Text)
                Dim imported = AddContact("鈴木")
                ' A second contact with 差出人番号 set to NULL checks that a database null shows as an
                ' empty box.
                Execute("UPDATE T_住所録 SET 差出人番号 = NULL WHERE No = @p0", imported)
                ' 再表示 reloads the list so the row just added is there for ClickRow to find.
                main.btn再表示.PerformClick()
                ClickRow(main, imported)
                Assert.Equal("", main.txt差出人番号.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEditedContactIsSaved()
        Run(Sub()
                Reset()
                ' This contact is added first. The test expects it to stay in grid row 0, with the
                ' edited contact in row 1.
                Dim first = AddContact("上田花子", kana:="ウエダ")
                Dim no = AddContact("山田商店", kana:="ヤマダ", category:="仕事")
                Dim main = StartMain()
                ClickRow(main, no)
                main.txt名称.Text = "山田商事"
                main.cmb詳細大分類.Text = "取引"
                ' Every update in these tests checks chk更新許可 before pressing 更新.
                main.chk更新許可.Checked = True
                main.btn更新.PerformClick()
                Assert.Contains("更新完了", Messages)
                Assert.Equal("山田商事", Query("SELECT 名称 FROM T_住所録 WHERE No = @p0", no).Rows(0)(0))
                Assert.Equal("山田商事", main.dgv住所一覧.Rows(1).Cells("名称").Value)
                ' 取引 is a new 大分類 typed only into cmb詳細大分類. The save must also make it appear in
                ' the DataTable behind cmb大分類.
                Assert.Contains("取引", CType(main.cmb大分類.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
                ' 詳細 still shows the saved contact while the refreshed list stands on its first row.
                main.txt名称.Text = "山田商会"
                main.btn更新.PerformClick()
                ' Both names are read back ordered by No. 上田花子 must be unchanged, and the second
                ' 更新 must have written to the contact in 詳細.
                Assert.Equal({"上田花子", "山田商会"}, Query("SELECT 名称 FROM T_住所録 WHERE No IN (@p0, @p1) ORDER BY No", first, no).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            End Sub)
    End Sub

    <Fact>
    Public Sub InTheInactiveViewUncheckedRestoresCheckedDeletesAfterOk()
        Run(Sub()
                Reset()
                Dim restored = AddContact("復活する人", inactive:=True)
                Dim deleted = AddContact("削除する人", inactive:=True)
                Dim kept = AddContact("残す人", inactive:=True)
                Dim main = StartMain()
                main.無効データの表示ToolStripMenuItem.PerformClick()
                ' The menu item switches the list to the inactive view, where all three 無効
                ' contacts are counted.
                Assert.Equal("3", main.txt件数.Text)

                ClickRow(main, restored)
                main.chk更新許可.Checked = True
                main.chk無効.Checked = False
                ' Unchecking 無効 in this view changes the 更新 button caption to 復活 before anything
                ' is saved.
                Assert.Equal("復活", main.btn更新.Text)
                main.btn更新.PerformClick()
                Assert.False(CBool(Query("SELECT 無効 FROM T_住所録 WHERE No = @p0", restored).Rows(0)(0)))

                ClickRow(main, deleted)
                main.chk更新許可.Checked = True
                Answer(DialogResult.OK)
                ' Here 無効 stays checked, so 更新 asks to delete the row completely. The queued OK
                ' confirms it and the row is gone from T_住所録.
                main.btn更新.PerformClick()
                Assert.Equal(0, Query("SELECT No FROM T_住所録 WHERE No = @p0", deleted).Rows.Count)

                ClickRow(main, kept)
                main.chk更新許可.Checked = True
                ' Cancel at the same question leaves the row in place.
                Answer(DialogResult.Cancel)
                main.btn更新.PerformClick()
                Assert.Equal(1, Query("SELECT No FROM T_住所録 WHERE No = @p0", kept).Rows.Count)
                ' Each of the three presses ends with 更新完了, even the cancelled deletion.
                Assert.Equal({"データを復活しました", "更新完了", "[削除する人]を完全に削除します", "更新完了", "[残す人]を完全に削除します", "キャンセルしました", "更新完了"}, Messages)
                ' One contact was restored and one deleted, so only 残す人 remains in the inactive
                ' view.
                Assert.Equal("1", main.txt件数.Text)
            End Sub)
    End Sub
End Class
