''' <summary>
''' Maintains the list of Excel print templates in T_住所録エクセルファイル and, for the selected template, its
''' cell-coordinate rows in T_住所録エクセル座標. Every database method reads the server name through xmlRead
''' from C:\DBSetting.xml, fills a DataSet table named "J", and where it writes, attaches a
''' SqlCommandBuilder so that DataAdapter.Update turns row changes into SQL. Clicking a template row
''' loads it into the edit fields, and txtコード decides whether 登録 inserts or updates. Templates are
''' hidden or restored by toggling 無効, with the checkbox switching the list between 無効 = 0 and 無効 =
''' 1 rows. Coordinate rows are added blank, saved cell by cell when an edit ends, deleted after
''' confirmation, and a test print passes the selected template plus the first T_住所録 row to
''' Excel_Export.ExcelPrint.
''' </summary>
Public Class frm印刷用エクセル登録
    ''' <summary>
    ''' ロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm印刷用エクセル登録_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'エクセルリストの表示
        エクセルリスト更新()
        ' Fixed row heights, single selection and full-row selection make CurrentCell.RowIndex,
        ' which every handler below uses to find its record, point at exactly one row.
        dgvエクセルリスト.AllowUserToResizeRows = False
        dgv印刷セル座標.AllowUserToResizeRows = False
        dgvエクセルリスト.MultiSelect = False
        dgv印刷セル座標.MultiSelect = False
        dgvエクセルリスト.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv印刷セル座標.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub

    ''' <summary>
    ''' エクセルリスト更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub エクセルリスト更新()
        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDS As DataSet
        Dim sSQL As String

        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        ' Database RDB on the server named in the settings file, using Windows authentication;
        ' each database method in this form repeats this same setup before its own query.
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        If chk削除ファイルの表示.Checked Then
            ' The two views are disjoint: the checked box lists only rows flagged by エクセルリスト削除 (無効
            ' = 1), the unchecked box lists only active rows (無効 = 0).
            sSQL = "SELECT コード, 名称, エクセルファイル, 種類, 横列, 縦行 FROM T_住所録エクセルファイル WHERE 無効 = 1"
        Else
            sSQL = "SELECT コード, 名称, エクセルファイル, 種類, 横列, 縦行 FROM T_住所録エクセルファイル WHERE 無効 = 0"
        End If
        ' Fill opens the closed connection itself and closes it again afterwards, so no Open call
        ' is needed for adapter reads or updates.
        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)


        ' データセットオブジェクトを生成
        SqlDS = New DataSet

        ' データセットに検索結果を格納
        SqlDA.Fill(SqlDS, "J")

        ' DBのデータをデータグリッドにセット
        dgvエクセルリスト.DataSource = SqlDS.Tables("J")

        SqlCon.Close()
    End Sub

    ''' <summary>
    ''' エクセルファイル検索ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnエクセルファイルサーチ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnエクセルファイルサーチ.Click
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        'はじめのファイル名を指定する
        '※はじめに「ファイル名」で表示される文字列を指定する
        ofd.FileName = "*.xls;*.xlsx"
        'はじめに表示されるフォルダを指定する
        '指定しない（空の文字列）の時は、現在のディレクトリが表示される
        ofd.InitialDirectory = "C:\"
        '[ファイルの種類]に表示される選択肢を指定する
        '指定しないとすべてのファイルが表示される
        ofd.Filter = "Excelファイル(*.xls;*.xlsx)|*.xls;*.xlsx|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]ではじめに選択されるものを指定する
        '2番目の「すべてのファイル」が選択されているようにする
        ofd.FilterIndex = 2
        'タイトルを設定する
        ofd.Title = "印刷用エクセルファイルを指定してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        ofd.RestoreDirectory = True
        '存在しないファイルの名前が指定されたとき警告を表示する
        ofd.CheckFileExists = True

        '存在しないパスが指定されたとき警告を表示するか
        '既定値はTrue
        ofd.CheckPathExists = True

        'ダイアログを表示する
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only the text box receives the path; nothing is stored until 登録 is pressed.
            txtDirectory.Text = ofd.FileName
        End If
    End Sub

    ''' <summary>
    ''' エクセル登録・更新ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録.Click
        '''' エラーチェック
        '名称・エクセルファイル入力チェック
        If txtDirectory.Text = ("") Or txt名称.Text = ("") Then
            ' Both name and path are required; 種類 and the label counts are not checked here.
            MsgBox("名称・エクセルファイルの場所を入れてください")
            Exit Sub
        End If

        ' txtコード is filled only by clicking a row in the active list and emptied by クリア, so an
        ' empty code means a new record and any other value means update of that code.
        If txtコード.Text = "" Then
            エクセルファイル新規登録()
        Else
            エクセルファイル更新()
        End If
        クリア()
        ' After saving, the edit fields are reset and no list cell is current, so the next 登録
        ' inserts unless a row is picked again, and the buttons that test CurrentCell report that
        ' nothing is selected.
        dgvエクセルリスト.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' 新規登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub エクセルファイル新規登録()
        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDR As System.Data.DataRow
        Dim SqlDS As DataSet
        Dim sSQL As String
        Dim SqlCmdBuilder As System.Data.SqlClient.SqlCommandBuilder
        Dim SqlTbl As System.Data.DataTable

        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        sSQL = "SELECT * FROM T_住所録エクセルファイル"

        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)

        ''データセットオブジェクトを生成
        SqlDS = New DataSet
        ' The whole table is read so the DataTable has the schema needed by NewRow; only the one
        ' added row is later written back.
        SqlDA.Fill(SqlDS, "J")

        ''DataTable Updateの為に必要
        SqlCmdBuilder = New System.Data.SqlClient.SqlCommandBuilder(SqlDA)

        ''データテーブル設定
        SqlTbl = SqlDS.Tables("J")
        ' コード is left unset here; only the fields below are given values.
        SqlDR = SqlTbl.NewRow()

        SqlDR("名称") = txt名称.Text
        SqlDR("エクセルファイル") = txtDirectory.Text
        SqlDR("種類") = cmb種類.Text
        ' 横列 and 縦行 are written only for the "ラベル" kind, so for any other kind they stay DBNull in
        ' the new row; for example a "3" in cmb横列 is stored as 3, while non-numeric text makes
        ' CInt throw.
        If cmb種類.Text = "ラベル" Then
            SqlDR("横列") = CInt(cmb横列.Text)
            SqlDR("縦行") = CInt(cmb縦行.Text)
        End If
        ' 0 puts the new record in the default (active) list.
        SqlDR("無効") = 0

        SqlTbl.Rows.Add(SqlDR)
        ' The table holds exactly one Added row, so Update sends one INSERT.
        SqlDA.Update(SqlTbl)


        SqlCon.Close()

        エクセルリスト更新()
    End Sub
    ''' <summary>
    ''' エクセルファイル更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub エクセルファイル更新()

        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDR As System.Data.DataRow
        Dim SqlDS As DataSet
        Dim sSQL As String
        Dim SqlCmdBuilder As System.Data.SqlClient.SqlCommandBuilder
        Dim SqlTbl As System.Data.DataTable

        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        sSQL = "SELECT * FROM T_住所録エクセルファイル as j WHERE j.コード = " & CInt(txtコード.Text) & ""

        ' CInt runs while the SQL text is built, so a non-integer txtコード throws before any query
        ' is made.
        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)

        ''データセットオブジェクトを生成
        SqlDS = New DataSet
        SqlDA.Fill(SqlDS, "J")


        ''DataTable Updateの為に必要
        SqlCmdBuilder = New System.Data.SqlClient.SqlCommandBuilder(SqlDA)

        ''データテーブル設定
        SqlTbl = SqlDS.Tables("J")
        ' Rows(0) requires the code to still exist; an empty result throws here.
        SqlDR = SqlTbl.Rows(0)

        SqlDR("名称") = txt名称.Text
        SqlDR("エクセルファイル") = txtDirectory.Text
        SqlDR("種類") = cmb種類.Text
        ' For kinds other than "ラベル" the stored 横列 and 縦行 are left as they were, not cleared.
        If cmb種類.Text = "ラベル" Then
            SqlDR("横列") = CInt(cmb横列.Text)
            SqlDR("縦行") = CInt(cmb縦行.Text)
        End If
        ' Saving always sets 無効 back to 0, so an edited record appears in the active list.
        SqlDR("無効") = 0


        ' Only the modified row is sent, through the builder's UPDATE command.
        SqlDA.Update(SqlTbl)


        SqlCon.Close()

        エクセルリスト更新()
    End Sub
    ''' <summary>
    ''' エクセルファイルリストクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvエクセルリスト_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvエクセルリスト.CellClick

        ' Any exception here is caught and ignored; note that a click in column 0 first toggles
        ' the flag and refreshes the list, and the coordinate grid and fields are then read from
        ' whatever row is current after that refresh.
        Try
            ''削除
            If dgvエクセルリスト.CurrentCell.ColumnIndex = 0 Then
                エクセルリスト削除()
            End If

            印刷セル座標表示()

            ' In the flagged view the edit fields are not filled (and were cleared when the box
            ' was checked), so 登録 there can only insert.
            If chk削除ファイルの表示.Checked = False Then
                txtコード.Text = dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value
                txt名称.Text = dgvエクセルリスト.Item("名称エクセル", dgvエクセルリスト.CurrentCell.RowIndex).Value
                txtDirectory.Text = dgvエクセルリスト.Item("エクセルファイル", dgvエクセルリスト.CurrentCell.RowIndex).Value
                cmb種類.Text = dgvエクセルリスト.Item("種類", dgvエクセルリスト.CurrentCell.RowIndex).Value
                cmb横列.Text = dgvエクセルリスト.Item("横列", dgvエクセルリスト.CurrentCell.RowIndex).Value
                cmb縦行.Text = dgvエクセルリスト.Item("縦行", dgvエクセルリスト.CurrentCell.RowIndex).Value
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' エクセルリスト削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub エクセルリスト削除()
        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDR As System.Data.DataRow
        Dim SqlDS As DataSet
        Dim sSQL As String
        Dim SqlCmdBuilder As System.Data.SqlClient.SqlCommandBuilder
        Dim SqlTbl As System.Data.DataTable


        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        sSQL = "SELECT * FROM T_住所録エクセルファイル as j WHERE j.コード = @code"

        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)
        ' The key comes from the コード cell of the current grid row and is passed as a parameter.
        SqlDA.SelectCommand.Parameters.AddWithValue("@code", dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value)

        ''データセットオブジェクトを生成
        SqlDS = New DataSet
        SqlDA.Fill(SqlDS, "J")


        ''DataTable Updateの為に必要
        SqlCmdBuilder = New System.Data.SqlClient.SqlCommandBuilder(SqlDA)

        ''データテーブル設定
        SqlTbl = SqlDS.Tables("J")
        ' The record located by that code; an empty result throws and is swallowed by the click
        ' handler.
        SqlDR = SqlTbl.Rows(0)

        ' Toggle: from the flagged view the row is restored (0), from the active view it is hidden
        ' (1), so the row moves between the two lists and is never deleted.
        If chk削除ファイルの表示.Checked Then
            SqlDR("無効") = 0
        Else
            SqlDR("無効") = 1
        End If


        ' Sends the single changed 無効 value as an UPDATE.
        SqlDA.Update(SqlTbl)


        SqlCon.Close()

        エクセルリスト更新()

    End Sub

    ''' <summary>
    ''' 印刷セル座標
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 印刷セル座標表示()
        ''データがあったら
        If dgvエクセルリスト.RowCount > 0 Then
            ' Reached only when the template list has rows; with an empty list nothing is queried
            ' and dgv印刷セル座標 keeps what it showed before.
            Dim SqlCon As New Data.SqlClient.SqlConnection
            Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
            Dim SqlDS As DataSet
            Dim sSQL As String

            '' DB接続
            xmlRead.XmlReader("C:\DBSetting.xml")
            SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

            '' SQL
            sSQL = "SELECT * FROM T_住所録エクセル座標 WHERE コード = @code"
            SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)
            ' Coordinate rows belong to a template through their コード column, matched against the
            ' current template row's コード.
            SqlDA.SelectCommand.Parameters.AddWithValue("@code", dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value)


            ' データセットオブジェクトを生成
            SqlDS = New DataSet

            ' データセットに検索結果を格納
            SqlDA.Fill(SqlDS, "J")

            ' DBのデータをデータグリッドにセット
            dgv印刷セル座標.DataSource = SqlDS.Tables("J")

            ' The adapter has already closed the connection after Fill, so this Close has nothing
            ' left to do.
            SqlCon.Close()

        End If
    End Sub

    ''' <summary>
    ''' 印刷セル設定追加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn印刷セル追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn印刷セル追加.Click
        ' CurrentCell is Nothing before any row is picked and right after 登録, which clears it.
        If IsNothing(dgvエクセルリスト.CurrentCell) Then
            MsgBox("エクセルファイルを選択してください")
            Exit Sub
        End If
        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDR As System.Data.DataRow
        Dim SqlDS As DataSet
        Dim sSQL As String
        Dim SqlCmdBuilder As System.Data.SqlClient.SqlCommandBuilder
        Dim SqlTbl As System.Data.DataTable

        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        sSQL = "SELECT * FROM T_住所録エクセル座標"
        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)

        ''データセットオブジェクトを生成
        SqlDS = New DataSet
        ' The whole coordinate table is loaded only to get the schema for NewRow.
        SqlDA.Fill(SqlDS, "J")

        ''DataTable Updateの為に必要
        SqlCmdBuilder = New System.Data.SqlClient.SqlCommandBuilder(SqlDA)

        ''データテーブル設定
        SqlTbl = SqlDS.Tables("J")
        SqlDR = SqlTbl.NewRow()

        ' Only the template code is set; 項目, 列 and 行 stay empty until edited in the grid, where
        ' CellEndEdit supplies defaults for 列 and 行.
        SqlDR("コード") = dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value

        SqlTbl.Rows.Add(SqlDR)
        ' Inserts the one new row, after which the grid is reloaded to show it.
        SqlDA.Update(SqlTbl)

        SqlCon.Close()
        印刷セル座標表示()
    End Sub

    ''' <summary>
    ''' 印刷セル設定の更新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv印刷セル座標_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv印刷セル座標.CellEnter
        Dim dgv As DataGridView = CType(sender, DataGridView)
        'コンボボックスを表示した時に色々落ちるので
        If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            ' Sending F4 opens the drop-down of a combo box cell as soon as it is entered, so the
            ' list appears on the first click.
            SendKeys.Send("{F4}")

        End If

    End Sub

    ''' <summary>
    ''' 印刷セル設定の更新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv印刷セル座標_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv印刷セル座標.CellEndEdit
        ' Empty 列 and 行 get defaults before saving, so a row where only 項目 was entered is stored
        ' as cell A1.
        If IsDBNull(dgv印刷セル座標.Item("列", dgv印刷セル座標.CurrentCell.RowIndex).Value) Then
            dgv印刷セル座標.Item("列", dgv印刷セル座標.CurrentCell.RowIndex).Value = "A"
        End If
        If IsDBNull(dgv印刷セル座標.Item("行", dgv印刷セル座標.CurrentCell.RowIndex).Value) Then
            dgv印刷セル座標.Item("行", dgv印刷セル座標.CurrentCell.RowIndex).Value = "1"
        End If
        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDR As System.Data.DataRow
        Dim SqlDS As DataSet
        Dim sSQL As String
        Dim SqlCmdBuilder As System.Data.SqlClient.SqlCommandBuilder
        Dim SqlTbl As System.Data.DataTable

        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        sSQL = "SELECT * FROM T_住所録エクセル座標 as j WHERE j.No = @no"

        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)
        ' The row is found by its No key, taken from the grid's ナンバー column.
        SqlDA.SelectCommand.Parameters.AddWithValue("@no", dgv印刷セル座標.Item("ナンバー", dgv印刷セル座標.CurrentCell.RowIndex).Value)

        ''データセットオブジェクトを生成
        SqlDS = New DataSet
        SqlDA.Fill(SqlDS, "J")


        ''DataTable Updateの為に必要
        SqlCmdBuilder = New System.Data.SqlClient.SqlCommandBuilder(SqlDA)

        ''データテーブル設定
        SqlTbl = SqlDS.Tables("J")
        SqlDR = SqlTbl.Rows(0)
        ' All three editable values are copied from the grid row, whichever cell was the one just
        ' edited.
        SqlDR("項目") = dgv印刷セル座標.Item("項目", dgv印刷セル座標.CurrentCell.RowIndex).Value
        SqlDR("列") = dgv印刷セル座標.Item("列", dgv印刷セル座標.CurrentCell.RowIndex).Value
        SqlDR("行") = dgv印刷セル座標.Item("行", dgv印刷セル座標.CurrentCell.RowIndex).Value


        ' Writes the row back through the generated UPDATE; each finished cell edit costs one read
        ' and one write.
        SqlDA.Update(SqlTbl)

        SqlCon.Close()

    End Sub

    ''' <summary>
    ''' 印刷セル設定の削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv印刷セル座標_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv印刷セル座標.CellClick
        ' Only clicks in the 削除座標 column start a delete; other columns are edited in place.
        If dgv印刷セル座標.CurrentCell.ColumnIndex = 削除座標.Index Then
            セル設定削除()
        End If
    End Sub
    ''' <summary>
    ''' 印刷セル座標削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub セル設定削除()
        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlCmd As System.Data.SqlClient.SqlCommand
        Dim strDel As String
        Dim DelCheck As String
        ''DBコネクション
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        ''削除確認メッセージ
        DelCheck = MsgBox("[" & dgv印刷セル座標.Item("項目", dgv印刷セル座標.CurrentCell.RowIndex).Value & "]を削除します", _
                          MsgBoxStyle.OkCancel, "削除確認")

        ' Cancel leaves the database row and the grid unchanged.
        If DelCheck = vbOK Then
            ''SQL
            strDel = "DELETE FROM T_住所録エクセル座標 WHERE No = @no"
            ' Unlike templates, which are only flagged, coordinate rows are physically deleted.
            SqlCmd = New System.Data.SqlClient.SqlCommand(strDel, SqlCon)
            SqlCmd.Parameters.AddWithValue("@no", dgv印刷セル座標.Item("ナンバー", dgv印刷セル座標.CurrentCell.RowIndex).Value)

            ''SQL実行
            SqlCon.Open()
            ' ExecuteNonQuery needs the explicit Open above, unlike the adapter calls elsewhere in
            ' this form.
            SqlCmd.ExecuteNonQuery()

            SqlCon.Close()
            印刷セル座標表示()
        End If
    End Sub

    ''' <summary>
    ''' 削除エクセルファイルの表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chk削除ファイルの表示_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk削除ファイルの表示.CheckedChanged
        エクセルリスト更新()
        ' Clearing empties txtコード, so a 登録 made while flagged rows are listed inserts a new record
        ' instead of updating a flagged one.
        If chk削除ファイルの表示.Checked Then
            クリア()
        End If
    End Sub

    ''' <summary>
    ''' 閉じるclick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn閉じる.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' 印刷用エクセル登録フォームクローズ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm印刷用エクセル登録_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' 種類切り替え
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb種類_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb種類.SelectedIndexChanged
        ' The label layout fields can be edited only for "ラベル", the one kind for which the save
        ' methods write 横列 and 縦行.
        If cmb種類.Text = "ラベル" Then
            cmb横列.Enabled = True
            cmb縦行.Enabled = True
        Else
            cmb横列.Enabled = False
            cmb縦行.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' クリアボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnクリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnクリア.Click
        クリア()
    End Sub
    ''' <summary>
    ''' フォーム要素クリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub クリア()
        txtコード.Text = ""
        txt名称.Text = ""
        txtDirectory.Text = ""
        ' Defaults after a reset: kind 単票 with a 1 by 1 layout.
        cmb種類.Text = "単票"
        cmb横列.Text = "1"
        cmb縦行.Text = "1"
    End Sub

    ''' <summary>
    ''' 印刷テスト
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn印刷テスト_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn印刷テスト.Click
        ' Test printing needs a selected template row.
        If IsNothing(dgvエクセルリスト.CurrentCell) Then
            MsgBox("エクセルファイルが選択されていません")
            Exit Sub
        End If

        Dim SqlCon As New Data.SqlClient.SqlConnection
        Dim SqlDA As System.Data.SqlClient.SqlDataAdapter
        Dim SqlDR As System.Data.DataRow
        Dim SqlDS As DataSet
        Dim sSQL As String
        Dim SqlCmdBuilder As System.Data.SqlClient.SqlCommandBuilder
        Dim SqlTbl As System.Data.DataTable

        '' DB接続
        xmlRead.XmlReader("C:\DBSetting.xml")
        SqlCon.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '' SQL
        sSQL = "SELECT * FROM T_住所録 as j ORDER BY j.No"

        SqlDA = New System.Data.SqlClient.SqlDataAdapter(sSQL, SqlCon)

        ''データセットオブジェクトを生成
        SqlDS = New DataSet
        SqlDA.Fill(SqlDS, "J")


        ''DataTable Updateの為に必要
        SqlCmdBuilder = New System.Data.SqlClient.SqlCommandBuilder(SqlDA)

        ''データテーブル設定
        SqlTbl = SqlDS.Tables("J")
        ' The first address row in No order serves as sample data; an empty T_住所録 throws here.
        SqlDR = SqlTbl.Rows(0)

        ' A selected row whose コード cell has no value is rejected before anything is sent to the
        ' printer class.
        If dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value = Nothing Then
            MsgBox("印刷するエクセルファイルを選んでください")
            Exit Sub
        End If

        Dim ExcelClass As New Excel_Export.ExcelPrint
        ' File, code and name come from the current template row; _testFlg marks this as a test
        ' run.
        ExcelClass._xslFile = dgvエクセルリスト.Item("エクセルファイル", dgvエクセルリスト.CurrentCell.RowIndex).Value
        ExcelClass._code = dgvエクセルリスト.Item("コード", dgvエクセルリスト.CurrentCell.RowIndex).Value
        ExcelClass._name = dgvエクセルリスト.Item("名称エクセル", dgvエクセルリスト.CurrentCell.RowIndex).Value
        ExcelClass._testFlg = True
        ' Both codes are built from the sample row's No with a fixed suffix, for example No 5
        ' gives "5:■■■".
        ExcelClass._AddressCode = SqlDR("No") & ":■■■"
        ExcelClass._SasidasiCode = SqlDR("No") & ":■■■"

        ' Printing runs synchronously; the connection is closed only after Print returns.
        ExcelClass.Print()
        ExcelClass = Nothing

        SqlCon.Close()
    End Sub

    ''' <summary>
    ''' FAX送信票tool
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FAX送信票ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
