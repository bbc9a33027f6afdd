' Lists stored phrases from T_住所録定型文 in a grid and lets the user quote one into frmMain, delete
' one, or edit its text. On load, both combo boxes are filled with a "(すべて)" entry plus each
' distinct No and 分類. They are then preset from frmMain's 発送先 or メールNo fields. Every combo change
' reruns 定型文更新, which re-queries the grid with the current filters. Delete and edit each open
' their own connection, re-read the row by コード, and write back through a SqlCommandBuilder. Each
' database access first calls XmlReader to load the server name into XMLDirectory.
Imports System.Data.SqlClient

Public Class frmTeikeibun

    Private Sub frmTeikeibun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The 分類 that the メモ引用 buttons set before opening this form; binding cmb分類 below
        ' replaces its text.
        Dim str分類 As String = cmb分類.Text
        Try
            Dim cn As New SqlClient.SqlConnection()
            'データベース設定を取得
            Call XmlReader("C:\DBSetting.xml")
            '接続文字列
            cn.ConnectionString = "Data Source=" & XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

            Dim da As SqlDataAdapter
            Dim ds As DataSet
            Dim sql As String

            'No
            sql = "SELECT '(すべて)' as No UNION SELECT CAST(j.No as VARCHAR) FROM T_住所録定型文 as j GROUP BY j.No"
            ' No is cast to VARCHAR so that both UNION branches return the same type as the
            ' "(すべて)" literal.
            da = New SqlClient.SqlDataAdapter(sql, cn)
            ds = New DataSet()
            da.Fill(ds, "J")

            cmbNo.DisplayMember = "No"
            cmbNo.ValueMember = "No"
            ' Binding a DataSource can raise SelectedIndexChanged, which calls 定型文更新 while cmb分類
            ' may still be unbound.
            cmbNo.DataSource = ds.Tables("J")

            '分類
            sql = "SELECT '(すべて)' as 分類 UNION SELECT j.分類 FROM T_住所録定型文 as j GROUP BY j.分類"
            da = New SqlClient.SqlDataAdapter(sql, cn)
            da.Fill(ds, "B")

            cmb分類.DisplayMember = "分類"
            cmb分類.ValueMember = "分類"
            cmb分類.DataSource = ds.Tables("B")

            cn.Close()

            If frmMain.txt発送先.Text <> "" Then
                ' Keeps the text before the first colon, so "12:Name" selects No "12". The text
                ' needs a colon, because otherwise Substring gets a length of -1.
                cmbNo.Text = frmMain.txt発送先.Text.Substring(0, frmMain.txt発送先.Text.IndexOf(":"))
                cmb分類.Text = "単票"
            ElseIf frmMain.txtメールNo.Text <> "" Then
                cmbNo.Text = frmMain.txtメールNo.Text
                cmb分類.Text = "メール"
            End If
            ' A 分類 passed in by the caller overrides the 単票 or メール chosen from frmMain.
            If str分類 <> "" Then cmb分類.Text = str分類
        Catch ex As Exception
            ' Every failure in the block, not only a connection error, shows this same settings
            ' message.
            MsgBox("エラー" & vbCrLf & "データベースの設定を行ってください")
        End Try

    End Sub

    ''' <summary>dgv定型文更新</summary>
    ''' <remarks>DataGridViewに情報を読み込む</remarks>
    Private Sub 定型文更新()
        Dim cn As New SqlClient.SqlConnection()
        ''データベース設定を取得
        Call XmlReader("C:\DBSetting.xml")
        ''接続文字列
        cn.ConnectionString = "Data Source=" & XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Dim sql As String

        sql = "SELECT * FROM T_住所録定型文 as j"

        ' The "(すべて)" case still gets a WHERE clause, so the 分類 filter below can always be
        ' appended with AND.
        If cmbNo.Text = "(すべて)" Then
            sql = sql & " WHERE j.No like '%'"
        Else
            ' CInt turns the selection into a number before it is placed in the SQL. For example,
            ' "3" gives "WHERE j.No = 3", and non-numeric text throws.
            sql = sql & " WHERE j.No = " & CInt(cmbNo.Text) & ""
        End If

        If cmb分類.Text <> "(すべて)" Then
            sql = sql & " AND j.分類 = @bunrui"
        End If


        da = New SqlClient.SqlDataAdapter(sql, cn)
        If cmb分類.Text <> "(すべて)" Then
            ' The parameter is added only when the @bunrui placeholder was appended above.
            da.SelectCommand.Parameters.AddWithValue("@bunrui", cmb分類.Text)
        End If
        ds = New DataSet()
        da.Fill(ds, "J")

        dgv定型文.DataSource = ds.Tables("J")
        cn.Close()
        ' Rows grow to fit the whole phrase, including multi-line text.
        dgv定型文.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub frmTeikeibun_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form is disposed on close, so each opening needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub cmbNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNo.SelectedIndexChanged
        Call 定型文更新()
    End Sub

    Private Sub cmb分類_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb分類.SelectedIndexChanged
        Call 定型文更新()
    End Sub

    ''' <summary>定型文情報操作</summary>
    ''' <remarks>dgv定型文データを操作します。</remarks>
    Private Sub dgv定型文_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv定型文.CellClick

        Dim sql, Ans As String

        ' The 引用 and 削除 columns are told apart by their column index rather than by the clicked
        ' cell's value.
        If dgv定型文.CurrentCell.ColumnIndex = 引用.Index Then
            ' The phrase is appended with no separator, and the form closes after one quote. A
            ' メール phrase goes to the mail body, any other to the print memo.
            If dgv定型文.Item("分類", dgv定型文.CurrentCell.RowIndex).Value = "メール" Then
                frmMain.txtメール本文.Text &= dgv定型文.Item("定型文", dgv定型文.CurrentCell.RowIndex).Value
            Else
                frmMain.txt印刷用メモ.Text &= dgv定型文.Item("定型文", dgv定型文.CurrentCell.RowIndex).Value
            End If
            Me.Close()
            Exit Sub
        End If
        If dgv定型文.CurrentCell.ColumnIndex = 削除.Index Then
            '確認ダイアログ
            Dim cn As New SqlClient.SqlConnection()
            ''データベース設定を取得
            Call XmlReader("C:\DBSetting.xml")
            ''接続文字列
            cn.ConnectionString = "Data Source=" & XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

            Dim da As SqlDataAdapter
            Dim cb As SqlClient.SqlCommandBuilder
            Dim ds As DataSet
            Dim dr As DataRow
            Dim dt As DataTable

            ' The row is re-read by コード, so the delete acts on the current database row rather
            ' than on the grid's copy.
            sql = "SELECT * FROM T_住所録定型文 as j WHERE j.コード = @code"

            da = New SqlClient.SqlDataAdapter(sql, cn)
            da.SelectCommand.Parameters.AddWithValue("@code", dgv定型文.Item("コード", dgv定型文.CurrentCell.RowIndex).Value)
            ds = New DataSet()
            da.Fill(ds, "J")
            ' The builder generates the DELETE and UPDATE commands that da.Update needs from this
            ' SELECT, which must return a key column.
            cb = New SqlClient.SqlCommandBuilder(da)

            dt = ds.Tables("J")
            ' A phrase that another user has already removed is only taken off the list.
            If dt.Rows.Count = 0 Then
                cn.Close()
                Call 定型文更新()
                Exit Sub
            End If
            dr = dt.Rows(0)

            Ans = MsgBox("選択されている定型文を削除してもよろしいですか", MsgBoxStyle.OkCancel, "削除確認")
            ' The grid is refreshed after either answer.
            If Ans = vbOK Then
                dr.Delete()
                ' Update sends a DELETE for the row that dr.Delete marked.
                da.Update(dt)
                MsgBox("削除しました")
            Else
                MsgBox("キャンセルしました")
            End If
            cn.Close()
            Call 定型文更新()
        End If
    End Sub

    ''' <summary>
    ''' Runs after any cell edit and writes back only the phrase text of the current row.
    ''' </summary>
    Private Sub dgv定型文_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv定型文.CellEndEdit
        Dim sql As String
        Dim cn As New SqlClient.SqlConnection()
        ''データベース設定を取得
        Call XmlReader("C:\DBSetting.xml")
        ''接続文字列
        cn.ConnectionString = "Data Source=" & XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As SqlDataAdapter
        Dim cb As SqlClient.SqlCommandBuilder
        Dim ds As DataSet
        Dim dr As DataRow
        Dim dt As DataTable

        sql = "SELECT * FROM T_住所録定型文 as j WHERE j.コード = @code"

        da = New SqlClient.SqlDataAdapter(sql, cn)
        da.SelectCommand.Parameters.AddWithValue("@code", dgv定型文.Item("コード", dgv定型文.CurrentCell.RowIndex).Value)
        ds = New DataSet()
        da.Fill(ds, "J")
        cb = New SqlClient.SqlCommandBuilder(da)

        dt = ds.Tables("J")
        ' A phrase that another user has already removed has nothing to write back to.
        If dt.Rows.Count <> 0 Then
            dr = dt.Rows(0)
            ' Only 定型文 is copied, so edits made in other columns are not saved.
            dr("定型文") = dgv定型文.Item("定型文", dgv定型文.CurrentCell.RowIndex).Value
            da.Update(dt)
        End If
        cn.Close()

    End Sub
End Class
