''' <summary>Print templates, CSV import and CSV export.</summary>
Public Class FileTests
    ''' <summary>
    ''' Used both to write the import CSV and to read the export back, so both sides use the same
    ''' encoding.
    ''' </summary>
    Private Shared ReadOnly ShiftJis As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")


    ''' <summary>Answers the next file dialog with a file, as a user types its path and opens it.</summary>
    Private Shared Sub ChooseFile(file As String)
        OnDialog(Sub(f)
                     ' Types the path into the first DropDown-style combo box of the file dialog,
                     ' then presses the first button whose DialogResult is OK or whose caption
                     ' contains "Open".
                     FindAll(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                     FindAll(Of Button)(f).First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text.Contains("Open")).PerformClick()
                 End Sub)
    End Sub

    Private Shared Sub ClickCell(form As Form, grid As DataGridView, column As Integer, row As Integer, handler As String)
        ' CurrentCell is set before the handler is raised by name, as a real click would leave it.
        grid.CurrentCell = grid(column, row)
        Raise(form, handler, grid, New DataGridViewCellEventArgs(column, row))
    End Sub

    <Fact>
    Public Sub TemplatesAreRegisteredUpdatedHiddenRestoredAndGetCells()
        Run(Sub()
                Reset()
                Dim file = Path.Combine(Folder, "封筒.xls")
                IO.File.WriteAllText(file, "template")
                Dim main = StartMain()
                OnDialog(Sub(f)
                             Dim register = CType(f, frm印刷用エクセル登録)
                             Dim list = register.dgvエクセルリスト
                             ' The 登録 caption is white here (ActiveCaptionText): its background must be dark.
                             Assert.True(CType(register.btn登録.BackgroundImage, Bitmap).GetPixel(0, 0).GetBrightness() < 0.5)
                             ' The file dialog's answer is set up before the search button opens
                             ' it, and the chosen path lands in txtDirectory.
                             ChooseFile(file)
                             register.btnエクセルファイルサーチ.PerformClick()
                             Assert.Equal(file, register.txtDirectory.Text)
                             register.txt名称.Text = "封筒"
                             ' This first 登録 leaves 種類, 横列 and 縦行 as they were. The stored row
                             ' ends as 単票 with both counts empty.
                             register.btn登録.PerformClick()
                             ' The second template takes its path straight from txtDirectory and
                             ' registers as a 2 x 5 label sheet.
                             register.txtDirectory.Text = file
                             register.txt名称.Text = "宛名ラベル"
                             register.cmb種類.Text = "ラベル"
                             register.cmb横列.Text = "2"
                             register.cmb縦行.Text = "5"
                             register.btn登録.PerformClick()
                             Assert.Equal(2, list.RowCount)
                             ' Clicking column 2 loads the row into the form. 登録 then renames 封筒
                             ' to 長形3号 rather than adding a third row, so the table ends with two
                             ' templates.
                             ClickCell(register, list, 2, 0, "dgvエクセルリスト_CellClick")
                             Assert.Equal("封筒", register.txt名称.Text)
                             register.txt名称.Text = "長形3号"
                             register.btn登録.PerformClick()
                             ' Clicking column 0 hides the template: the visible list drops to
                             ' one, and only 宛名ラベル shows among deleted files.
                             ClickCell(register, list, 0, 1, "dgvエクセルリスト_CellClick")
                             Assert.Equal(1, list.RowCount)
                             register.chk削除ファイルの表示.Checked = True
                             Assert.Equal("宛名ラベル", list("名称エクセル", 0).Value)
                             ' Clicking column 0 again in the deleted view restores it, so both
                             ' templates are listed and 無効 ends False.
                             ClickCell(register, list, 0, 0, "dgvエクセルリスト_CellClick")
                             register.chk削除ファイルの表示.Checked = False
                             Assert.Equal(2, list.RowCount)

                             ClickCell(register, list, 2, 0, "dgvエクセルリスト_CellClick")
                             register.btn印刷セル追加.PerformClick()
                             ' Two print cells are added to the selected template.
                             register.btn印刷セル追加.PerformClick()
                             Dim cells = register.dgv印刷セル座標
                             Assert.Equal(2, cells.RowCount)
                             cells("項目", 0).Value = "名称"
                             cells.CurrentCell = cells("項目", 0)
                             ' CellEndEdit is raised by hand after setting 項目 to 名称, so the edit
                             ' is stored.
                             Raise(register, "dgv印刷セル座標_CellEndEdit", cells, New DataGridViewCellEventArgs(cells.Columns("項目").Index, 0))
                             Answer(DialogResult.OK)
                             ' The OK answer confirms deleting the second print cell through the
                             ' 削除座標 column. The one kept reads 名称|A|1, so a new cell starts at
                             ' column A, row 1.
                             ClickCell(register, cells, register.削除座標.Index, 1, "dgv印刷セル座標_CellClick")
                             register.Close()
                         End Sub)
                main.印刷用エクセル登録ToolStripMenuItem.PerformClick()
                Dim templates = Query("SELECT 名称, 種類, 横列, 縦行, 無効 FROM T_住所録エクセルファイル ORDER BY コード")
                ' Convert.ToString turns DBNull into an empty string, which gives the empty 横列 and
                ' 縦行 fields of the 単票 template.
                Assert.Equal({"長形3号|単票|||False", "宛名ラベル|ラベル|2|5|False"}, templates.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))))
                Dim cellRows = Query("SELECT 項目, 列, 行 FROM T_住所録エクセル座標")
                Assert.Equal({"名称|A|1"}, cellRows.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
                main.btn再表示.PerformClick()
                Assert.Equal(1, main.dgvエクセルリスト.RowCount)
                ' After 再表示 each of the main window's two template grids lists one row.
                Assert.Equal(1, main.dgvラベル印刷用ファイル.RowCount)
            End Sub)
    End Sub

    ''' <summary>Whether データインポート was mapped on the X display at its first prompt (Mono's window record).</summary>
    Private Shared importOnScreen As Boolean

    ''' <summary>Imports a CSV through frmImport with 名称 from column 0, カナ from 1 and 郵便 from 2.</summary>
    Private Shared Sub Import(main As frmMain, ParamArray lines As String())
        Dim csv = Path.Combine(Folder, "in.csv")
        ' Writes the lines in Shift_JIS with no header row.
        IO.File.WriteAllLines(csv, lines, ShiftJis)
        OnDialog(Sub(f)
                     Dim import = CType(f, frmImport)
                     ChooseFile(csv)
                     import.btnファイル選択.PerformClick()
                     ' Index 1 picks CSV column 0, so the first entry of each list is not a
                     ' column.
                     import.cmb名称１.SelectedIndex = 1
                     import.cmbカナ１.SelectedIndex = 2
                     import.cmb郵便番号.SelectedIndex = 3
                     OnDialog(Sub(x)
                                  ' Runs for a message box shown during the import. It asks the
                                  ' internal Hwnd type for the window of that box and stores its
                                  ' Mapped flag for the test to assert afterwards.
                                  Dim hwnd = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {x.Handle})
                                  importOnScreen = CBool(hwnd.GetType().GetProperty("Mapped").GetValue(hwnd))
                              End Sub)
                     import.btnインポート.PerformClick()
                     ' インポート goes through the row prompts, and 戻る then closes frmImport before the
                     ' menu click returns.
                     import.btn戻る.PerformClick()
                 End Sub)
        main.インポートToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub EachCsvRowIsOfferedYesSavesWithTheRulesNoSkips()
        Run(Sub()
                Reset()
                Dim main = StartMain()
                Dim longName = New String("長"c, 60)
                ' One answer per row, in row order: keep the first, skip the second, keep the
                ' third.
                Answer(DialogResult.Yes, DialogResult.No, DialogResult.Yes)
                ' 1234567 is stored as 123-4567, and 12345678901 also becomes 123-4567, its first
                ' seven digits. The 60-character name is cut to 50.
                Import(main, "山田商店,ヤマダ,1234567", "鈴木,スズキ,123-4567", longName & ",ナガイ,12345678901")
                Assert.True(importOnScreen)
                ' Messages(2) is the third prompt, so nothing else was shown between the first two
                ' row prompts.
                Assert.Equal("このデータを読み込みますか？ (3件目)" & vbCrLf & vbCrLf & "(処理中止は[ｷｬﾝｾﾙ])", Messages(2))
                Assert.Equal("読込完了", Messages.Last())
                Dim saved = Query("SELECT 名称, カナ, 郵便, 無効 FROM T_住所録 WHERE 無効 = 0 ORDER BY No")
                Assert.Equal({"山田商店|ヤマダ|123-4567|False", New String("長"c, 50) & "|ナガイ|123-4567|False"}, saved.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ADuplicateNameAsksAndCancelStopsTheImport()
        Run(Sub()
                Reset()
                AddContact("山田商店")
                Dim main = StartMain()
                ' The answers are: Yes to 鈴木, Yes to 山田商店, No to the duplicate question, OK to the
                ' cancel notice, then Cancel at 佐藤's prompt.
                Answer(DialogResult.Yes, DialogResult.Yes, DialogResult.No, DialogResult.OK, DialogResult.Cancel)
                Import(main, "鈴木,スズキ,", "山田商店,ヤマダ,", "佐藤,サトウ,")
                Assert.Equal("同一名称[山田商店]の住所録がすでに登録されています。" & vbCrLf & "登録を続けますか？", Messages(2))
                Assert.Equal("登録をキャンセルしました", Messages(3))
                ' Five messages and no 読込完了: Cancel ends the import before 佐藤 and before any
                ' completion message.
                Assert.Equal(5, Messages.Count)
                ' The existing 山田商店 comes first by No, followed by the imported 鈴木.
                Assert.Equal({"山田商店", "鈴木"}, Query("SELECT 名称 FROM T_住所録 WHERE 無効 = 0 ORDER BY No").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheExportWritesAHeaderAndEveryActiveContact()
        Run(Sub()
                Reset()
                AddContact("山田商店", kana:="ヤマダ")
                AddContact("鈴木", kana:="スズキ")
                AddContact("無効の人", inactive:=True)
                Dim csv = Path.Combine(Folder, "out.csv")
                Dim main = StartMain()
                Dim proposed As String = Nothing
                OnDialog(Sub(f)
                             Dim export = CType(f, frmExport)
                             ' The proposed file name is captured before the test overwrites it
                             ' with its own path.
                             proposed = export.txt出力ファイル名.Text
                             export.txt出力ファイル名.Text = csv
                             export.btnエクスポート.PerformClick()
                         End Sub)
                main.エクスポートToolStripMenuItem.PerformClick()
                Assert.EndsWith("宛名書き住所録エクスポート" & Date.Today.ToString("yyyyMMdd") & ".csv", proposed)
                ' The count is 2 because the inactive contact is not exported.
                Assert.Equal({"ＣＳＶファイルの書き出しを完了しました (2件)"}, Messages)
                ' RemoveEmptyEntries drops the empty piece after the final CR, leaving the header
                ' and one entry per contact.
                Dim lines = IO.File.ReadAllText(csv, ShiftJis).Split({vbCr}, StringSplitOptions.RemoveEmptyEntries)
                Assert.Equal("大分類,中分類,小分類,名称,カナ,郵便,住所１,住所２,担当者,敬称,電話番号,携帯番号,FAX番号,メール,メモ,検索用文字列,一覧用注釈", lines(0))
                ' Empty fields come from columns AddContact left unset. The postal code, address,
                ' 敬称 and phone number are the values AddContact stores for every contact.
                Assert.Equal({",,,山田商店,ヤマダ,123-4567,東京都,1-1,,様,03-1111-2222,,,,,,", ",,,鈴木,スズキ,123-4567,東京都,1-1,,様,03-1111-2222,,,,,,"}, lines.Skip(1))
            End Sub)
    End Sub
End Class
