''' <summary>
''' A Windows Forms dialog that adds one record to the T_住所録 table in the RDB database. On load it
''' fills the three category combo boxes from existing rows; the register button checks the name,
''' warns about duplicate names, then inserts the row through a data adapter and command builder and
''' closes the form. Both handlers build the connection string from the server name that xmlRead
''' reads from the settings XML.
''' </summary>
Public Class frmAdd
    Private Sub btn登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録.Click

        '名称の必須
        If txt名称.Text = "" Then
            MsgBox("名称は必須項目です")
            Exit Sub
        End If

        Dim cn As New System.Data.SqlClient.SqlConnection()
        Call xmlRead.XmlReader("C:\DBSetting.xml") 'XMLファイルによる設定の取得
        cn.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        Dim cb As System.Data.SqlClient.SqlCommandBuilder
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim dt As System.Data.DataTable
        Dim dr As System.Data.DataRow
        Dim dsTemp As New System.Data.DataSet("TempDS")

        Try
            '重複チェック
            da = New System.Data.SqlClient.SqlDataAdapter( _
              "SELECT * FROM T_住所録 as j WHERE j.名称 = @名称", cn)
            ' The name is passed as a parameter, so it is compared as a value and not spliced into
            ' the SQL.
            da.SelectCommand.Parameters.AddWithValue("@名称", txt名称.Text)

            da.Fill(dsTemp, "TempDS")

            ' One or more rows with the same name counts as a duplicate; answering Yes inserts
            ' another row with that name.
            If dsTemp.Tables("TempDS").Rows.Count >= 1 Then
                Dim DupliCheck As String = MsgBox(txt名称.Text & "の住所録がすでに登録されています。" + vbCrLf + "登録を続けますか？", MsgBoxStyle.YesNo, "重複登録の確認")
                If DupliCheck = vbNo Then
                    MsgBox("登録をキャンセルしました")
                    Exit Sub
                End If
            End If

            da = New System.Data.SqlClient.SqlDataAdapter( _
              "SELECT * FROM T_住所録", cn)

            ' The whole table is loaded into the same TempDS table used by the duplicate check,
            ' which gives the command builder the columns it needs to generate the INSERT.
            da.Fill(dsTemp, "TempDS")
            ' The builder takes its SQL from this adapter's full-table SELECT, so it must be
            ' created from this adapter before Update runs.
            cb = New System.Data.SqlClient.SqlCommandBuilder(da)
            dt = dsTemp.Tables("TempDS")
            dr = dt.NewRow()

            dr("大分類") = cmb大分類.Text
            dr("中分類") = cmb中分類.Text
            dr("小分類") = cmb小分類.Text
            dr("カナ") = txtカナ.Text
            dr("名称") = txt名称.Text
            dr("郵便") = txt郵便.Text
            dr("住所１") = txt住所１.Text
            dr("住所２") = txt住所２.Text
            dr("担当者") = txt担当者.Text
            dr("敬称") = txt敬称.Text
            dr("電話番号") = txt電話番号.Text
            dr("携帯番号") = txt携帯番号.Text
            dr("FAX番号") = txtFAX番号.Text
            dr("メール") = txtメール.Text
            dr("検索用文字列") = txt検索用文字列.Text
            dr("一覧用注釈") = txt一覧用注釈.Text
            dr("メモ") = txtメモ.Text
            ' New records always start at priority 0.
            dr("優先度") = 0
            dr("差出人番号") = txt差出人番号.Text
            dr("無効") = False 'データ登録時は常に無効フラグ0にする 

            ' Filled rows are Unchanged, so Update sends an INSERT only for this Added row.
            dt.Rows.Add(dr)
            'データベースへの反映
            da.Update(dt)
            cn.Close() '（コマンドタイプ）を閉じる（必須）
            MsgBox("登録完了")
            Me.Close()
        Catch ex As Exception
            ' On any failure the form stays open and the entered values are kept.
            cn.Close() '（コマンドタイプ）を閉じる（必須）
            MessageBox.Show(ex.Message, "接続エラー")
        End Try
    End Sub

    Private Sub txtカナ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtカナ.TextChanged

    End Sub

    Private Sub frmAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New System.Data.SqlClient.SqlConnection()
        Call xmlRead.XmlReader("C:\DBSetting.xml") 'XMLファイルによる設定の取得
        cn.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim dt As System.Data.DataTable
        Dim ds As New System.Data.DataSet()
        da = New System.Data.SqlClient.SqlDataAdapter( _
          "SELECT '' as 大分類 UNION SELECT j.大分類 FROM T_住所録 as j WHERE j.無効 = 0 GROUP BY j.大分類", cn)
        da.Fill(ds, "大")

        dt = ds.Tables("大")

        cmb大分類.DisplayMember = "大分類"
        cmb大分類.DataSource = dt

        da = New System.Data.SqlClient.SqlDataAdapter( _
          "SELECT '' as 中分類 UNION SELECT j.中分類 FROM T_住所録 as j WHERE j.無効 = 0 GROUP BY j.中分類", cn)
        da.Fill(ds, "中")

        dt = ds.Tables("中")

        cmb中分類.DisplayMember = "中分類"
        cmb中分類.DataSource = dt

        da = New System.Data.SqlClient.SqlDataAdapter( _
          "SELECT '' as 小分類 UNION SELECT j.小分類 FROM T_住所録 as j WHERE j.無効 = 0 GROUP BY j.小分類", cn)
        da.Fill(ds, "小")

        dt = ds.Tables("小")

        cmb小分類.DisplayMember = "小分類"
        cmb小分類.DataSource = dt
        cn.Close() '（コマンドタイプ）を閉じる（必須）
    End Sub

    Private Sub btn日付_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn日付.Click
        ' Today's date and a line break go in front of the existing memo text.
        txtメモ.Text = DateTime.Now.ToString("yyyy/MM/dd") & " " + vbCrLf + txtメモ.Text
    End Sub


    Private Sub btn登録せず戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録せず戻る.Click
        Me.Close()
    End Sub

    Private Sub frmAdd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the form and its controls.
        Me.Dispose()
    End Sub
End Class
