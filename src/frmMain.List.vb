' Loads the address book in T_住所録 and the Excel print templates in T_住所録エクセルファイル, and fills the
' main form's grids and combo boxes with them. Every query method rebuilds its connection string
' from C:\DBSetting.xml through xmlRead, so that file's server setting is shared state that is
' read again on each call. On load the form probes the database and opens DBSetting when the probe
' fails or the file is absent. It then seeds a placeholder row into an empty table and fills the
' address list, category combos and Excel lists. Clicking an address row copies its full record
' into the detail controls, and the preview button passes the chosen template, recipient and
' sender to Excel_Export.ExcelPrint.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml.Serialization

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether the add dialog may open, based on a row count. txt件数 holds the count set by
    ''' the last 住所リスト更新, so it reflects the current filters. With 99 rows the dialog opens
    ''' directly. With 100 or more, the registration file must exist and its strRegistrationCode
    ''' must equal xmlRead.str認証コード; otherwise a message is shown and the dialog stays closed.
    ''' </summary>
    Private Sub btn新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn新規登録.Click
        If CInt(txt件数.Text) >= 100 Then
            Dim xmlReg As xmlRead.RegistrationClass
            Dim fsReg As FileStream
            Dim serializer As XmlSerializer
            Dim XMLfileName As String = "C:\RegistrationSetting.xml"
            If File.Exists(Path.GetFullPath(XMLfileName)) Then
                serializer = New XmlSerializer(GetType(xmlRead.RegistrationClass))
                fsReg = New FileStream(XMLfileName, FileMode.Open)
                xmlReg = serializer.Deserialize(fsReg)

                ' On a mismatch the stream is closed before the early exit. On a match it is
                ' closed after the If, so the file is released on both paths.
                If xmlReg.strRegistrationCode <> xmlRead.str認証コード Then
                    MsgBox("100件以上の登録を行う時は、認証を行ってください")
                    fsReg.Close()
                    Exit Sub
                End If
                fsReg.Close()

            Else
                MsgBox("100件以上の登録を行う時は、認証を行ってください")
                Exit Sub

            End If

        End If

        frmAdd.ShowDialog()

    End Sub

#Region "データベースの読み込み"
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '保存先データベースがあるか確認する
        If File.Exists(Path.GetFullPath("C:\DBSetting.xml")) Then
            ' The full-table SELECT only tests the connection, and its result is discarded. If it
            ' throws, the settings dialog is shown, a placeholder row is attempted, and the method
            ' returns without filling the list, category or Excel controls.
            Try
                Dim con As New SqlConnection()
                xmlRead.XmlReader("C:\DBSetting.xml")
                con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

                Dim da As SqlDataAdapter
                'テーブル全体を取り込む
                Dim strSql As String = "SELECT * FROM T_住所録"
                da = New SqlDataAdapter(strSql, con)
                Dim dtSql As DataSet = New DataSet()

                da.Fill(dtSql, "J")
                con.Close()
            Catch ex As Exception
                DBSetting.ShowDialog()
                サンプルデータ作成()
                Exit Sub
            End Try
            ' Grid options and the two sender combos are set only when the settings file exists
            ' and the probe succeeded.
            dgv住所一覧.AllowUserToResizeRows = False
            dgvエクセルリスト.AllowUserToResizeRows = False
            dgvラベル印刷用ファイル.AllowUserToResizeRows = False
            dgv用紙.AllowUserToResizeRows = False

            dgv住所一覧.MultiSelect = False
            dgvエクセルリスト.MultiSelect = False
            dgvラベル印刷用ファイル.MultiSelect = False
            dgv用紙.MultiSelect = False

            dgv住所一覧.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvエクセルリスト.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvラベル印刷用ファイル.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            差出人コンボ設定()
            送信者コンボ設定()
        Else
            ' With no settings file, only the dialog runs here. Execution then falls through to
            ' the seeding and refresh calls below, which read C:\DBSetting.xml again.
            DBSetting.ShowDialog()
        End If
        サンプルデータ作成()
        住所リスト更新()
        分類設定()
        エクセルリスト設定()

    End Sub
#End Region

#Region "差出人コンボ設定"
    ''' <summary>
    ''' Fills cmb差出人 with every address that has a non-empty 差出人番号, each shown as "No:名称", plus one
    ''' blank entry from the first SELECT. For example, No 5 with 名称 A becomes "5:A". UNION drops
    ''' duplicate rows. Because ValueMember is also the combined text, the preview passes that
    ''' "No:名称" string as the sender code.
    ''' </summary>
    Private Sub 差出人コンボ設定()

        Dim con As New SqlConnection()
        xmlRead.XmlReader("C:\DBSetting.xml")
        con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter
        Dim strSql As String = "SELECT '' as 名称, '0' as 差出人番号 " & _
                          "UNION SELECT (cast(No as nvarchar) + ':' + 名称) as 名称, 差出人番号 FROM T_住所録 " & _
                          "WHERE 差出人番号 <> '' ORDER BY 差出人番号"
        da = New SqlDataAdapter(strSql, con)
        Dim ds As DataSet = New DataSet()

        da.Fill(ds, "S")

        cmb差出人.DisplayMember = "名称"
        cmb差出人.ValueMember = "名称"
        cmb差出人.DataSource = ds.Tables("S")

        con.Close()

    End Sub
#End Region

#Region "メール送信者コンボ設定"
    ''' <summary>
    ''' Reads the same source rows as 差出人コンボ設定, but displays the bare 名称 and uses the numeric No as
    ''' the value. The blank entry carries No 0.
    ''' </summary>
    Private Sub 送信者コンボ設定()

        Dim con As New SqlConnection()
        xmlRead.XmlReader("C:\DBSetting.xml")
        con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter
        Dim strSql As String = "SELECT '' as 名称, '0' as 差出人番号 , 0 as No " & _
                          "UNION SELECT 名称, 差出人番号, No FROM T_住所録 " & _
                          "WHERE 差出人番号 <> '' ORDER BY 差出人番号"
        da = New SqlDataAdapter(strSql, con)
        Dim ds As DataSet = New DataSet()

        da.Fill(ds, "S")

        cmbメール送信者.DisplayMember = "名称"
        cmbメール送信者.ValueMember = "No"
        cmbメール送信者.DataSource = ds.Tables("S")

        con.Close()

    End Sub
#End Region

#Region "住所リスト更新"
    ''' <summary>
    ''' Builds the address-list query from the search controls and binds the result to dgv住所一覧. The
    ''' base filter picks disabled rows (無効 = 1) when Mflg is set and active rows otherwise.
    ''' </summary>
    Private Sub 住所リスト更新()

        Dim con As New SqlConnection()
        xmlRead.XmlReader("C:\DBSetting.xml")
        con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter
        Dim strSelect As String = "SELECT j.No, j.一覧用注釈, j.名称 FROM T_住所録 as j"

        If Mflg Then
            strSelect &= " WHERE j.無効 = 1"
        Else
            strSelect &= " WHERE j.無効 = 0"
        End If

        ''''検索キーワードによるフィルタリング
        If txt検索文字.Text <> "" Then
            ' The keyword is matched as a substring against four columns. The % wrapping is added
            ' when the parameter is bound below.
            strSelect &= "AND (j.名称 like @keyword OR " & _
                "j.カナ like @keyword OR " & _
                "j.検索用文字列 like @keyword OR " & _
                "j.担当者 like @keyword)"
        End If
        ''''分類によるフィルタリング
        If cmb大分類.Text <> "" Then
            ' A category combo with empty Text adds no clause, so the blank entry supplied by 分類設定
            ' acts as "all".
            strSelect &= " AND j.大分類 = @dai"
        End If
        If cmb中分類.Text <> "" Then
            strSelect &= " AND j.中分類 = @chu"
        End If
        If cmb小分類.Text <> "" Then
            strSelect &= " AND j.小分類 = @sho"
        End If

        ''''並び順の設定
        If rb五十音順.Checked Then
            strSelect &= " ORDER BY j.カナ"
        ElseIf rb使用頻度.Checked Then
            strSelect &= " ORDER BY j.優先度 DESC"
        Else    'デフォルトは一覧用注釈順
            ' In the default annotation order, rows whose 一覧用注釈 is empty are left out of the list
            ' entirely, not merely sorted last.
            strSelect &= " AND j.一覧用注釈 <> ''"
            strSelect &= " ORDER BY j.一覧用注釈"
        End If

        da = New SqlDataAdapter(strSelect, con)
        ' All four parameters are bound every time. The SQL text references only those whose
        ' clauses were appended above.
        da.SelectCommand.Parameters.AddWithValue("@keyword", "%" & txt検索文字.Text & "%")
        da.SelectCommand.Parameters.AddWithValue("@dai", cmb大分類.Text)
        da.SelectCommand.Parameters.AddWithValue("@chu", cmb中分類.Text)
        da.SelectCommand.Parameters.AddWithValue("@sho", cmb小分類.Text)
        Dim ds As DataSet = New DataSet()

        da.Fill(ds, "J")
        dgv住所一覧.DataSource = ds.Tables("J")
        ' btn新規_Click compares this count with 100.
        txt件数.Text = ds.Tables("J").Rows.Count

        con.Close()

    End Sub
#End Region

#Region "大分類、中分類、小分類"
    ''' <summary>
    ''' Each category query returns the distinct values from active rows plus a blank row. The same
    ''' adapter fills two separately named tables, so the search combos and the detail combos get
    ''' distinct DataTables. Controls bound to one DataTable would share a CurrencyManager and move
    ''' together when either selection changed.
    ''' </summary>
    Private Sub 分類設定()

        Dim con As New SqlConnection()
        xmlRead.XmlReader("C:\DBSetting.xml")
        con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter
        da = New SqlDataAdapter("SELECT '' as 大分類 UNION SELECT j.大分類 FROM T_住所録 as j WHERE j.無効 = 0 GROUP BY j.大分類", con)
        Dim dtResults As DataSet = New DataSet()

        da.Fill(dtResults, "大")
        Dim dtTable As DataTable = dtResults.Tables("大")

        ' The second Fill runs the query again into a new table instead of reusing dtTable.
        da.Fill(dtResults, "大4")
        Dim dtTable2 As DataTable = dtResults.Tables("大4")

        cmb大分類.DisplayMember = "大分類"
        cmb大分類.DataSource = dtTable

        cmb詳細大分類.DisplayMember = "大分類"
        cmb詳細大分類.DataSource = dtTable2

        da = New SqlDataAdapter("SELECT '' as 中分類 UNION SELECT j.中分類 as 中分類 FROM T_住所録 as j WHERE j.無効 = 0 GROUP BY j.中分類", con)
        da.Fill(dtResults, "中")
        Dim dtTable_c As DataTable = dtResults.Tables("中")

        da.Fill(dtResults, "中5")
        Dim dtTable_c2 As DataTable = dtResults.Tables("中5")

        cmb中分類.DisplayMember = "中分類"
        cmb中分類.DataSource = dtTable_c

        cmb詳細中分類.DisplayMember = "中分類"
        cmb詳細中分類.DataSource = dtTable_c2


        da = New SqlDataAdapter("SELECT '' as 小分類 UNION SELECT j.小分類 as 小分類 FROM T_住所録 as j WHERE j.無効 = 0 GROUP BY j.小分類", con)
        da.Fill(dtResults, "小")
        Dim dtTable_s As DataTable = dtResults.Tables("小")

        da.Fill(dtResults, "小6")
        Dim dtTable_s2 As DataTable = dtResults.Tables("小6")

        cmb小分類.DisplayMember = "小分類"
        cmb小分類.DataSource = dtTable_s

        cmb詳細小分類.DisplayMember = "小分類"
        cmb詳細小分類.DataSource = dtTable_s2

        con.Close()

    End Sub
#End Region

#Region "エクセルリスト"
    ''' <summary>
    ''' Splits T_住所録エクセルファイル by 種類. Single-sheet templates go to dgvエクセルリスト, and label templates,
    ''' with their 横列 and 縦行 columns, go to dgvラベル印刷用ファイル. Only rows with 無効 = 0 are listed, and
    ''' both tables live in one DataSet under different names.
    ''' </summary>
    Private Sub エクセルリスト設定()

        Dim con As New SqlConnection()
        xmlRead.XmlReader("C:\DBSetting.xml")
        con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter

        'テーブル全体を取り込む（単票タイプ）
        Dim strSelect As String
        strSelect = "SELECT コード, 名称, エクセルファイル FROM T_住所録エクセルファイル WHERE 無効 = 0 AND 種類 = '単票' ORDER BY コード"

        da = New SqlDataAdapter(strSelect, con)
        Dim ds As DataSet = New DataSet()
        da.Fill(ds, "J1")
        dgvエクセルリスト.DataSource = ds.Tables("J1")

        'テーブル全体を取り込む（ラベルタイプ）
        strSelect = "SELECT コード, 名称, エクセルファイル, 横列, 縦行 FROM T_住所録エクセルファイル WHERE 無効 = 0 AND 種類 = 'ラベル' ORDER BY コード"
        da = New SqlDataAdapter(strSelect, con)
        da.Fill(ds, "J2")
        dgvラベル印刷用ファイル.DataSource = ds.Tables("J2")

        con.Close()
        ' dgv用紙 is emptied on each call, so reloading the template lists also clears its rows.
        dgv用紙.Rows.Clear()
        dgv用紙.Refresh()

    End Sub
#End Region

#Region "検索、絞込み"
    Private Sub btn検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn検索.Click
        住所リスト更新()
        ' After the refresh, focus returns to the search box with its text selected, so the next
        ' keystroke replaces the keyword.
        txt検索文字.Focus()
        txt検索文字.SelectAll()
    End Sub
#End Region

#Region "選択された住所データ内容を反映させる"
    Private Sub dgv住所一覧_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv住所一覧.CellClick
        ' The first grid column holds No. It keys a fresh single-row SELECT of the whole record,
        ' and Rows(0) requires that record to still exist.
        Dim intRow As Integer = dgv住所一覧.CurrentRow.Index ' 選択行
        Dim intNo As Integer = dgv住所一覧.Item(0, intRow).Value

        Dim cn As New SqlConnection()
        xmlRead.XmlReader("C:\DBSetting.xml")
        cn.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Dim strSql As String = "SELECT * FROM T_住所録 as j WHERE j.No = " & intNo
        Dim da As SqlDataAdapter = New SqlDataAdapter(strSql, cn)
        Dim dtSql As DataSet = New DataSet()

        da.Fill(dtSql, "J")
        Dim daBuilder As SqlCommandBuilder = New SqlCommandBuilder(da)
        Dim dtTable As DataTable = dtSql.Tables("J")
        Dim dr As DataRow
        dr = dtTable.Rows(0)

        ' Every column below except 差出人番号 must be non-null, because only that one is checked for
        ' DBNull; a NULL 差出人番号 empties its box.
        txtNo.Text = dr.Item("No")
        cmb詳細大分類.Text = dr.Item("大分類")
        cmb詳細中分類.Text = dr.Item("中分類")
        cmb詳細小分類.Text = dr.Item("小分類")
        txt名称.Text = dr.Item("名称")
        txtカナ.Text = dr.Item("カナ")
        txt郵便.Text = dr.Item("郵便")
        txt住所１.Text = dr.Item("住所１")
        txt住所２.Text = dr.Item("住所２")
        txt担当者.Text = dr.Item("担当者")
        txt敬称.Text = dr.Item("敬称")
        txt電話番号.Text = dr.Item("電話番号")
        txtFAX番号.Text = dr.Item("FAX番号")
        txt携帯番号.Text = dr.Item("携帯番号")
        txtメール.Text = dr.Item("メール")
        txt検索用文字列.Text = dr.Item("検索用文字列")
        txt一覧用注釈.Text = dr.Item("一覧用注釈")
        txtメモ.Text = dr.Item("メモ")
        If Not IsDBNull(dr.Item("差出人番号")) Then
            txt差出人番号.Text = dr.Item("差出人番号")
        Else
            txt差出人番号.Text = ""
        End If

        ' Any nonzero 無効 value ticks the checkbox.
        If dr.Item("無効") = 0 Then
            chk無効.Checked = False
        Else
            chk無効.Checked = True
        End If

        cn.Close()
    End Sub
#End Region

#Region "メモに日付を挿入"
    Private Sub btn日付_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn日付.Click
        ' Prepends today's date, a space and a line break to the memo, so the newest stamp sits
        ' above earlier text.
        txtメモ.Text = Date.Now.ToString("yyyy/MM/dd") & " " & vbCrLf & txtメモ.Text
    End Sub
#End Region

#Region "プレビュー"
    Private Sub btnプレビュー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnプレビュー.Click

        ' Two checks must pass: a cell must be selected in the single-sheet template grid, and 発送先
        ' must be non-empty. Per the message, 発送先 is filled by drag and drop.
        If IsNothing(dgvエクセルリスト.CurrentCell) Then
            MsgBox("印刷するエクセルファイルを選んでください")
            Exit Sub
        End If

        If txt発送先.Text = "" Then
            MsgBox("宛先にデータをドラッグドロップしてください")
            Exit Sub
        End If

        'エクセル出力クラスのインスタンスを生成
        Dim oExcelPrint As New Excel_Export.ExcelPrint

        'オプション設定
        oExcelPrint._xslFile = dgvエクセルリスト.Item("エクセルファイル", dgvエクセルリスト.CurrentCell.RowIndex).Value
        ' The template file, code and name all come from the row holding the current cell, looked
        ' up by grid column name.
        oExcelPrint._code = dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value
        oExcelPrint._name = dgvエクセルリスト.Item("名称エクセル", dgvエクセルリスト.CurrentCell.RowIndex).Value
        oExcelPrint._testFlg = False
        oExcelPrint._AddressCode = txt発送先.Text
        ' This is the "No:名称" text built in 差出人コンボ設定, or empty when the blank entry is chosen.
        oExcelPrint._SasidasiCode = cmb差出人.Text
        oExcelPrint._Biko1 = txt備考１.Text
        oExcelPrint._Biko2 = txt備考２.Text

        'プレビュー、印刷実行
        oExcelPrint.Print()

        'クリア
        oExcelPrint = Nothing

    End Sub
#End Region

    Private Sub btn印刷用エクセル登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frm印刷用エクセル登録.ShowDialog()
    End Sub

    Private Sub 終了ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub tpマルチ印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpマルチ印刷.Click

    End Sub

    Private Sub データベース設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データベース設定ToolStripMenuItem.Click
        ' Nothing is reloaded after the dialog closes, so the lists show another server's data
        ' only after a later refresh.
        DBSetting.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reloads the address list, category combos and template grids. The two sender combos keep
    ''' what was loaded at startup.
    ''' </summary>
    Private Sub btn再表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn再表示.Click
        住所リスト更新()
        分類設定()
        エクセルリスト設定()
    End Sub

#Region "サンプルデータ作成"
    ''' <summary>
    ''' Seeds a placeholder record only when T_住所録 has no rows. The row is stored with 無効 = True, so
    ''' it stays out of the normal list and the category combos, which filter on 無効 = 0. It appears
    ''' only when Mflg shows disabled rows.
    ''' </summary>
    Private Sub サンプルデータ作成()

        Dim con As New SqlConnection()

        'SQL Server との接続を設定
        xmlRead.XmlReader("C:\DBSetting.xml") 'XMLファイルより各種DB設定を読み込み
        con.ConnectionString = "Data Source=" + xmlRead.XMLDirectory + ";Initial Catalog=RDB;Integrated Security=true"

        Try

            'データセットを作成
            Dim ds As DataSet = New DataSet("TempDS")

            'SQLServer との連動に、データベースアダプター作成
            Dim da As SqlDataAdapter
            Dim dr As DataRow

            'T_住所録 のデータをデータテーブルへ
            da = New SqlDataAdapter("SELECT * FROM T_住所録", con)

            'データテーブルへ
            da.Fill(ds, "TempDS")

            'データベース更新時に必要
            Dim daBuilder As SqlCommandBuilder = New SqlCommandBuilder(da)

            'データセットに取り込んだデータテーブル（TempDS）を、
            'データテーブル変数dtTable に取り込む
            Dim dtTable As DataTable = ds.Tables("TempDS")

            Dim intCount As Integer = dtTable.Rows.Count
            If intCount = 0 Then
                'データテーブルの終わりに新しい行を追加して値を設定する
                dr = dtTable.NewRow()
                dr.Item("大分類") = "個人"
                dr.Item("中分類") = "友人"
                dr.Item("小分類") = "学生時代"
                dr.Item("カナ") = "■■カナ■■■■"
                dr.Item("名称") = "■■名称■■■■■■■■■■"
                dr.Item("郵便") = "999-9999"
                dr.Item("住所１") = "■■住所１■■■■■■■■■■■■■■■■■"
                dr.Item("住所２") = "■■住所２■■■■■■■■■■■■■■■■■"
                dr.Item("担当者") = "■■担当者■■■■■■■■■"
                dr.Item("敬称") = "■敬称■"
                dr.Item("電話番号") = "99-9999-9999"
                dr.Item("携帯番号") = "090-9999-9999"
                dr.Item("FAX番号") = "99-9999-9999"
                dr.Item("メール") = "testmail@testmail.testmail.com"
                dr.Item("検索用文字列") = "■■検索用文字■■"
                dr.Item("一覧用注釈") = "■■注釈■■"
                dr.Item("メモ") = "■■メモ■これは印刷用テストデータです■■"
                dr.Item("優先度") = 0
                dr.Item("無効") = True
                ' da.Update relies on the SqlCommandBuilder created above to generate the INSERT
                ' for this added row.
                dtTable.Rows.Add(dr)
                'データベース更新
                da.Update(dtTable)
            End If

            con.Close()
        Catch ex As Exception
            ' Any failure, including a failed connection, is shown in a message box titled 接続エラー
            ' instead of propagating, so the calling method carries on.
            con.Close()
            MessageBox.Show(ex.Message, "接続エラー")
        End Try

    End Sub
#End Region

End Class
