''' <summary>Printing through the Excel stand-in and the default printer.</summary>
Public Class PrintTests

    ''' <summary>A template file and its row in T_住所録エクセルファイル, with cells as 項目, 列, 行.</summary>
    Private Shared Function AddTemplate(kind As String, across As Object, down As Object, ParamArray cells As String()) As String
        ' The file holds only placeholder text; what matters is that a file exists at the stored
        ' path.
        Dim file = Path.Combine(Folder, kind & ".xls")
        IO.File.WriteAllText(file, "template")
        ' 名称 and 種類 both take kind. 横列 and 縦行 give the label sheet's columns and rows: 2 and 3 in
        ' the label test make a 2-by-3 grid. Single-sheet templates pass DBNull.
        Execute("INSERT INTO T_住所録エクセルファイル (名称, エクセルファイル, 種類, 横列, 縦行, 無効) VALUES (@p0, @p1, @p0, @p2, @p3, 0)", kind, file, across, down)
        ' The コード of the row just inserted is read back as the maximum, and every coordinate is
        ' stored under it.
        Dim code = Query("SELECT MAX(コード) FROM T_住所録エクセルファイル").Rows(0)(0)
        ' cells is read three at a time as 項目, 列 and 行. For example, "名称", "A", "1" becomes one
        ' coordinate row.
        For i = 0 To cells.Length - 1 Step 3
            Execute("INSERT INTO T_住所録エクセル座標 (コード, 項目, 列, 行) VALUES (@p0, @p1, @p2, @p3)", code, cells(i), cells(i + 1), cells(i + 2))
        Next
        Return file
    End Function

    ''' <summary>The lines of the only printout the stand-in wrote.</summary>
    Private Shared Function Printout() As String()
        ' Single fails unless the printout folder holds exactly one file, so each caller also
        ' checks that exactly one job ran.
        Return IO.File.ReadAllLines(Directory.GetFiles(Path.Combine(Folder, "printout")).Single())
    End Function

    <Fact>
    Public Sub ThePreviewFillsTheTemplateCellsWithRecipientSenderAndNotes()
        Run(Sub()
                Reset()
                Dim recipient = AddContact("山田商店")
                Dim sender = AddContact("鈴木事務所")
                Execute("UPDATE T_住所録 SET 差出人番号 = '1' WHERE No = @p0", sender)
                ' The cells are added out of order (B2, A1, C10, D4, E5). The expected printout
                ' lists them by row: 1, 2, 4, 5, 10.
                AddTemplate("単票", DBNull.Value, DBNull.Value, "名称＋敬称", "B", "2", "郵便", "A", "1", "差出人名称", "C", "10", "備考１単票", "D", "4", "印刷用メモ", "E", "5")
                Dim main = StartMain()
                main.tp名簿.SelectedTab = main.tp印刷
                ' Column 1 of row 0 selects the only template in the list.
                main.dgvエクセルリスト.CurrentCell = main.dgvエクセルリスト(1, 0)
                main.txt発送先.Text = recipient & ": 山田商店"
                ' The sender is given as "No:name", and 差出人名称 at C10 is filled from that contact.
                main.cmb差出人.Text = sender & ":鈴木事務所"
                main.txt備考１.Text = "至急"
                main.txt印刷用メモ.Text = "いつもお世話になっております"
                main.btnプレビュー.PerformClick()
                ' 名称＋敬称 joins the name, a space and AddContact's 様 into "山田商店 様". 郵便 gives
                ' 123-4567, and 備考１単票 takes the text of txt備考１.
                Assert.Equal({"preview", "A1" & vbTab & "123-4567", "B2" & vbTab & "山田商店 様", "D4" & vbTab & "至急", "E5" & vbTab & "いつもお世話になっております", "C10" & vbTab & "鈴木事務所"}, Printout())
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePreviewIsRefusedWithoutRecipientAndEndsWithAMessageWhenTheFileIsGone()
        Run(Sub()
                Reset()
                Dim recipient = AddContact("山田商店")
                Dim file = AddTemplate("単票", DBNull.Value, DBNull.Value, "名称", "A", "1")
                Dim main = StartMain()
                main.tp名簿.SelectedTab = main.tp印刷
                main.dgvエクセルリスト.CurrentCell = main.dgvエクセルリスト(1, 0)
                ' With no recipient yet, only the drag-and-drop hint is shown and nothing is
                ' printed.
                main.btnプレビュー.PerformClick()
                Assert.Equal({"宛先にデータをドラッグドロップしてください"}, Messages)
                IO.File.Delete(file)
                main.txt発送先.Text = recipient & ": 山田商店"
                ' Once the template file is deleted, the click shows the not-found message and
                ' then throws.
                Dim thrown = Assert.ThrowsAny(Of Exception)(Sub() main.btnプレビュー.PerformClick())
                Assert.Contains("印刷用のエクセルファイルが見つかりませんでした。", Messages(1))
                ' What the handler throws on reaches the application, which shows it and goes on.
                Dim unhandled As New ApplicationServices.UnhandledExceptionEventArgs(True, thrown)
                ' The exception is passed to the application's own handler by reflection. That
                ' handler must show its message and leave ExitApplication False.
                Raise(住所録プロジェクト.My.MyProject.Application, "MyApplication_UnhandledException", Nothing, unhandled)
                Assert.Equal(thrown.Message, Messages(2))
                Assert.False(unhandled.ExitApplication)
                ' No printout folder exists, so neither attempt printed anything.
                Assert.False(Directory.Exists(Path.Combine(Folder, "printout")))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheLabelPreviewFillsEveryLabelAtItsOffset()
        Run(Sub()
                Reset()
                Dim first = AddContact("山田商店")
                Dim second = AddContact("鈴木事務所")
                ' The last coordinate has an empty item, which the next line turns into NULL. B1
                ' then appears on no label.
                AddTemplate("ラベル", 2, 3, "名称", "A", "1", "住所１", "B", "2", "備考１ラベル", "A", "2", "", "B", "1")
                Execute("UPDATE T_住所録エクセル座標 SET 項目 = NULL WHERE 項目 = ''")
                Dim main = StartMain()
                main.tp名簿.SelectedTab = main.tpマルチ印刷
                main.dgvラベル印刷用ファイル.CurrentCell = main.dgvラベル印刷用ファイル(1, 0)
                ' The CellClick handler builds dgv用紙 from the template's 横列 2 and 縦行 3.
                Raise(main, "dgvラベル印刷用ファイル_CellClick", main.dgvラベル印刷用ファイル, New DataGridViewCellEventArgs(1, 0))
                Assert.Equal(2, main.dgv用紙.ColumnCount)
                Assert.Equal(3, main.dgv用紙.RowCount)
                ' Labels are filled by putting "No: name" in a sheet cell; the cells left empty
                ' give no label in the printout.
                main.dgv用紙(0, 0).Value = first & ": 山田商店"
                ' Column index 1, row index 2 is the label at column 2, row 3. Its cells shift by
                ' (2-1)×2 columns and (3-1)×2 rows, so A1 becomes C5 and B2 becomes D6.
                main.dgv用紙(1, 2).Value = second & ": 鈴木事務所"
                main.dgv用紙.CurrentCell = main.dgv用紙(1, 2)
                ' The remark is printed on every filled label, at each label's A2 cell.
                main.txtラベル備考１.Text = "御中"
                main.btnラベルプレビュー.PerformClick()
                ' a label is 2 columns by 2 rows: the one at column 2, row 3 starts at C5
                Assert.Equal({"preview", "A1" & vbTab & "山田商店", "A2" & vbTab & "御中", "B2" & vbTab & "東京都", "C5" & vbTab & "鈴木事務所", "C6" & vbTab & "御中", "D6" & vbTab & "東京都"}, Printout())
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePrintTestPrintsTheChosenTemplateWithTheFirstContact()
        Run(Sub()
                Reset()
                Dim first = AddContact("最初の人")
                AddContact("次の人")
                ' 差出人名称 is mapped as well. The print test fills it from the same first contact, so
                ' A2 also shows 最初の人.
                AddTemplate("単票", DBNull.Value, DBNull.Value, "名称", "A", "1", "差出人名称", "A", "2")
                Dim main = StartMain()
                OnDialog(Sub(f)
                             Dim register = CType(f, frm印刷用エクセル登録)
                             ' Row 0 of the dialog's list is the only template registered.
                             register.dgvエクセルリスト.CurrentCell = register.dgvエクセルリスト("名称エクセル", 0)
                             register.btn印刷テスト.PerformClick()
                             register.Close()
                         End Sub)
                main.印刷用エクセル登録ToolStripMenuItem.PerformClick()
                ' Only 最初の人 appears; 次の人, added second, is not printed.
                Assert.Equal({"preview", "A1" & vbTab & "最初の人", "A2" & vbTab & "最初の人"}, Printout())
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePrinterChosenInTheDialogBecomesTheDefault()
        Run(Sub()
                Reset()
                ' Shell with Wait True blocks until each CUPS command ends. A printer 事務所 is
                ' created, and PDF is made the default so that the change to 事務所 can be seen.
                Shell("lpadmin -p 事務所 -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd", AppWinStyle.Hide, True)
                Shell("lpoptions -d PDF", AppWinStyle.Hide, True)
                Dim main = StartMain()
                OnDialog(Sub(f)
                             ' The print dialog belongs to the runtime, so its combo box and OK
                             ' button are found by their contents rather than by name.
                             Dim printers = FindAll(Of ComboBox)(f).First(Function(c) c.Items.Contains("事務所"))
                             printers.SelectedItem = "事務所"
                             FindAll(Of Button)(f).First(Function(b) b.Text = "OK").PerformClick()
                         End Sub)
                main.プリンタ設定ToolStripMenuItem.PerformClick()
                Assert.Contains("プリンタを設定しました。", Messages)
                ' lpstat -d prints the system's default destination, which must now be 事務所.
                Dim p = Process.Start(New ProcessStartInfo("lpstat", "-d") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Assert.Contains("事務所", p.StandardOutput.ReadToEnd())
                ' PDF is made the default again and 事務所 is removed, so later runs start from the
                ' same printers.
                Shell("lpoptions -d PDF", AppWinStyle.Hide, True)
                Shell("lpadmin -x 事務所", AppWinStyle.Hide, True)
            End Sub)
    End Sub

End Class
