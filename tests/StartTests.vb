''' <summary>The start, the database setting, the import screen and the version.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartAsksForTheServerThenSeedsTheInactiveSample()
        Run(Sub()
                ' Without DBSetting.xml the start asks for the server first, through the DBSetting
                ' dialog handled below.
                Reset(withSetting:=False)
                OnDialog(Sub(f)
                             Dim setting = CType(f, DBSetting)
                             setting.txtDBLocation.Text = Server
                             setting.btn設定.PerformClick()
                         End Sub)
                Dim main = StartMain()
                Assert.Contains("データベース設定完了", Messages)
                ' After the setting, the table must hold exactly one sample contact, marked 無効.
                ' The list counts only active contacts, so it shows 0 and no rows.
                Dim sample = Query("SELECT 名称, 無効 FROM T_住所録")
                Assert.Equal(1, sample.Rows.Count)
                Assert.True(CBool(sample.Rows(0)("無効")))
                Assert.Equal("0", main.txt件数.Text)
                Assert.Equal(0, main.dgv住所一覧.Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheListCountAndCategoriesFillFromActiveContacts()
        Run(Sub()
                Reset()
                AddContact("山田商店", category:="仕事")
                AddContact("鈴木一郎", category:="個人")
                ' The inactive contact's category 昔 must appear neither in the count nor among the
                ' categories.
                AddContact("無効の人", category:="昔", inactive:=True)
                Dim main = StartMain()
                ' Joining the messages must give an empty string, so the start showed no message
                ' box at all.
                Assert.Equal("", String.Join("|", Messages))
                Assert.Equal("2", main.txt件数.Text)
                Dim categories = CType(main.cmb大分類.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
                ' Both sides are sorted, so only the set of entries is compared, and the empty
                ' entry must be one of them.
                Assert.Equal({"", "仕事", "個人"}.OrderBy(Function(x) x), categories.OrderBy(Function(x) x))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheDatabaseSettingIsSavedAndShownAgain()
        Run(Sub()
                Reset()
                Dim main = StartMain()
                OnDialog(Sub(f)
                             ' The location is saved into DBSetting.xml in the "C:" folder. The
                             ' second dialog below only reads it back and leaves with 戻る.
                             CType(f, DBSetting).txtDBLocation.Text = "127.0.0.1,1"
                             CType(f, DBSetting).btn設定.PerformClick()
                         End Sub)
                main.データベース設定ToolStripMenuItem.PerformClick()
                Dim shown As String = Nothing
                OnDialog(Sub(f)
                             shown = CType(f, DBSetting).txtDBLocation.Text
                             CType(f, DBSetting).btn戻る.PerformClick()
                         End Sub)
                main.データベース設定ToolStripMenuItem.PerformClick()
                Assert.Equal("127.0.0.1,1", shown)
                Assert.Contains("<strDBLocation>127.0.0.1,1</strDBLocation>", File.ReadAllText(Path.Combine(Folder, "C:", "DBSetting.xml")))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheImportScreenListsTheColumnsOfTheFirstLine()
        Run(Sub()
                Reset()
                Dim csv = Path.Combine(Folder, "in.csv")
                ' The CSV is written in Shift_JIS, and its first line gives the column names.
                File.WriteAllText(csv, "名称,カナ,住所" & vbCrLf & "a,b,c" & vbCrLf, Text.Encoding.GetEncoding("Shift_JIS"))
                ' The default frmImport instance is used without being shown, and 項目設定 is called
                ' by reflection to fill the combo boxes.
                Dim import = Forms.frmImport
                import.txtDirectory.Text = csv
                Raise(import, "項目設定")
                ' Each combo box holds an empty entry followed by "index:header" for every column,
                ' so cmbメモ also has 4 entries.
                Assert.Equal({"", "0:名称", "1:カナ", "2:住所"}, import.cmb名称１.Items.Cast(Of String).ToArray())
                Assert.Equal(4, import.cmbメモ.Items.Count)
                import.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub TheVersionWindowShowsTitleAndVersion()
        Run(Sub()
                Reset()
                Dim main = StartMain()
                Dim title As String = Nothing, version As String = Nothing
                OnDialog(Sub(f)
                             title = CType(f, frmAbout).lblタイトル.Text
                             version = CType(f, frmAbout).lblバージョン.Text
                             CType(f, frmAbout).btnOK.PerformClick()
                         End Sub)
                main.バージョン情報ToolStripMenuItem1.PerformClick()
                Assert.Equal("宛名書き住所録", title)
                ' Contains is used rather than Equal, so the label may hold text around the
                ' version number.
                Assert.Contains("1.0.0", version)
            End Sub)
    End Sub
End Class
