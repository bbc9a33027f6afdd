''' <summary>The list, the 100-entry limit with the registration code, clear and exit.</summary>
Public Class ListTests

    ''' <summary>
    ''' Reads the 名称 cell of each grid row in display order, so an assertion checks both which
    ''' contacts are listed and their order.
    ''' </summary>
    Private Shared Function Names(main As frmMain) As String()
        Return main.dgv住所一覧.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("名称").Value)).ToArray()
    End Function

    <Fact>
    Public Sub SearchFiltersAndTheThreeOrders()
        Run(Sub()
                Reset()
                ' Each contact then gets one distinct searchable value from the UPDATEs: a gets
                ' 担当者 佐藤, b gets 検索用文字列 xyz, and c gets 優先度 10.
                Dim a = AddContact("青木商店", kana:="アオキ", note:="b", category:="仕事")
                Dim b = AddContact("井上", kana:="イノウエ", note:="a", category:="個人")
                Dim c = AddContact("上田", kana:="ウエダ", category:="個人")
                Execute("UPDATE T_住所録 SET 担当者 = '佐藤' WHERE No = @p0", a)
                Execute("UPDATE T_住所録 SET 検索用文字列 = 'xyz' WHERE No = @p0", b)
                Execute("UPDATE T_住所録 SET 優先度 = 10 WHERE No = @p0", c)
                Dim main = StartMain()
                ' In the default order 上田 comes first; it is the only contact whose 優先度 was
                ' raised, since AddContact stores 0 for the others.
                Assert.Equal("上田", Names(main)(0))
                main.rb五十音順.Checked = True
                main.btn検索.PerformClick()
                Assert.Equal({"青木商店", "井上", "上田"}, Names(main))
                main.rb注釈順.Checked = True
                main.btn検索.PerformClick()
                ' The note order lists only 井上 (note "a") and 青木商店 (note "b"). 上田 was added with
                ' an empty note and is left out, so the count reads 2.
                Assert.Equal({"井上", "青木商店"}, Names(main))
                Assert.Equal("2", main.txt件数.Text)
                main.rb五十音順.Checked = True
                ' Each keyword is expected to match exactly one contact: 佐藤 the 担当者 of a, xyz the
                ' 検索用文字列 of b, イノ the kana of b, and 上田 the name of c.
                For Each keyword In {"佐藤", "xyz", "イノ", "上田"}
                    main.txt検索文字.Text = keyword
                    main.btn検索.PerformClick()
                    Assert.Equal("1", main.txt件数.Text)
                Next
                main.txt検索文字.Text = ""
                ' The keyword is cleared first, so only the category filter applies, and only the
                ' two 個人 contacts remain.
                main.cmb大分類.Text = "個人"
                main.btn検索.PerformClick()
                Assert.Equal({"井上", "上田"}, Names(main))
                main.cmb大分類.Text = ""
                ' This contact is inserted after the form has loaded, so 再表示 must read the table
                ' again for the count to reach 4.
                AddContact("江藤", kana:="エトウ")
                main.btn再表示.PerformClick()
                Assert.Equal("4", main.txt件数.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AtAHundredContactsANewOneIsRefusedAndAWrongCodeIsNotWritten()
        Run(Sub()
                Reset()
                ' A table that already holds 100 contacts makes the first 新規登録 click show the
                ' limit message instead of opening an entry.
                For i = 1 To 100
                    AddContact("人" & i)
                Next
                Dim main = StartMain()
                Assert.Equal("100", main.txt件数.Text)
                main.btn新規登録.PerformClick()
                ' The handler is queued before the menu click because Poll hands each new modal
                ' form to the next queued handler. The wrong code is confirmed, which gives the
                ' second expected message.
                OnDialog(Sub(f)
                             Dim registration = CType(f, frmRegistration)
                             registration.txt認証コード.Text = "WRONG-CODE"
                             registration.btn確認.PerformClick()
                         End Sub)
                main.認証コード設定ToolStripMenuItem.PerformClick()
                ' Reset makes Folder the current directory and creates its "C:" subfolder, and the
                ' program's C:\ files are looked for there.
                Dim registrationFile = Path.Combine(Folder, "C:", "RegistrationSetting.xml")
                Assert.False(File.Exists(registrationFile))
                ' The wrong code is written into the file directly. The next 新規登録 must still
                ' refuse, which gives the third message, so a stored code is checked as well.
                File.WriteAllText(registrationFile, "<?xml version=""1.0""?><RegistrationClass><strRegistrationCode>WRONG-CODE</strRegistrationCode></RegistrationClass>")
                main.btn新規登録.PerformClick()
                Assert.Equal({"100件以上の登録を行う時は、認証を行ってください", "認証コードが誤っています", "100件以上の登録を行う時は、認証を行ってください"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearResetsTheFieldsAndExitCloses()
        Run(Sub()
                Reset()
                AddContact("山田商店")
                Dim main = StartMain()
                ' Assigning CurrentCell in code does not raise CellClick, so Raise calls the
                ' form's handler for column 2 of row 0 directly.
                main.dgv住所一覧.CurrentCell = main.dgv住所一覧(2, 0)
                Raise(main, "dgv住所一覧_CellClick", main.dgv住所一覧, New DataGridViewCellEventArgs(2, 0))
                main.chk更新許可.Checked = True
                main.txt発送先.Text = "1: 山田商店"
                main.txtメール件名.Text = "件名"
                main.txt検索文字.Text = "山田"
                main.btnクリア.PerformClick()
                ' After the clear, the five text boxes, the update check and the grid selection
                ' are all expected to be empty again.
                Assert.Equal({"", "", "", "", ""}, {main.txtNo.Text, main.txt名称.Text, main.txt発送先.Text, main.txtメール件名.Text, main.txt検索文字.Text})
                Assert.False(main.chk更新許可.Checked)
                Assert.Null(main.dgv住所一覧.CurrentCell)
                ' The exit menu item must leave the main form disposed. If the form stays open,
                ' the next test's Reset disposes it instead.
                main.終了ToolStripMenuItem1.PerformClick()
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub
End Class
