' Exports the address-book rows whose 無効 is 0 to a CSV file named on this form. Load proposes a
' dated file name, and the export button reads the server name from the XML settings. It fills a
' DataSet with a title row plus data rows in one UNION query, then writes the rows field by field.
' TrimCRLF keeps each memo on one line, and closing the form disposes it.
Imports System.Data.SqlClient
Imports System.IO

Public Class frmExport
    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DesktopPath As String

        'ドキュメントフォルダを取得する
        DesktopPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)


        ' The date part is eight digits, so a second export on the same day proposes the same
        ' name, and the StreamWriter, opened with append False, overwrites that file.
        txt出力ファイル名.Text = DesktopPath + "\宛名書き住所録エクスポート" + Date.Today.ToString("yyyyMMdd") + ".csv"

    End Sub

    Private Sub btnエクスポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnエクスポート.Click
        Dim strConn As New SqlClient.SqlConnection

        '2)接続文字列の設定
        xmlRead.XmlReader("C:\DBSetting.xml")

        ' XMLDirectory is read only after XmlReader has run on the settings file; Integrated
        ' Security logs in with the current Windows account.
        strConn.ConnectionString _
                = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"

        '*** 変数の宣言 ***
        Dim i, dtsLength As Integer         'データ取得用一時変数
        Dim dts As DataSet                  'データセット
        Dim DataTableName As String = "T"
        Dim dta As SqlDataAdapter           'データアダプタ
        Dim txt As StreamWriter            'テキストファイルの書き込み

        dts = New DataSet

        '出力処理
        'DataAdapterに読み込み
        Dim SQL As String = "SELECT '大分類' as 大分類, '中分類' as 中分類, '小分類' as 小分類, " & _
                        "'名称' as 名称, 'カナ' as カナ, '郵便' as 郵便, '住所１' as 住所１, " & _
                        "'住所２' as 住所２, '担当者' as 担当者, '敬称' as 敬称, '電話番号' as 電話番号, " & _
                        "'FAX番号' as FAX番号, '携帯番号' as 携帯番号, " & _
                        "'メール' as メール, 'メモ' as メモ, '検索用文字列' as 検索用文字列, '一覧用注釈' as 一覧用注釈, " & _
                        "0 as 優先順位 " & _
                        "UNION SELECT 大分類, 中分類, 小分類, 名称, カナ, 郵便, 住所１, 住所２, " & _
                        "担当者, 敬称, 電話番号, FAX番号, 携帯番号, メール, メモ, " & _
                        "検索用文字列, 一覧用注釈, No as 優先順位 FROM T_住所録 as j WHERE j.無効 = 0 " & _
                        "ORDER BY 優先順位"

        ' The first SELECT yields one row of column titles with 優先順位 0, and the UNION adds
        ' contacts with No as 優先順位. ORDER BY therefore puts the titles ahead of any row whose No
        ' is above 0, and UNION drops exact duplicate rows.
        dta = New SqlDataAdapter(SQL, strConn)

        ' Fill opens the closed connection and closes it again.
        dta.Fill(dts, DataTableName)

        '出力ファイル準備 (after Fill, so a failed read leaves no open file)
        txt = New StreamWriter(txt出力ファイル名.Text, False, System.Text.Encoding.GetEncoding(932))

        ' 取得行数
        dtsLength = dts.Tables(DataTableName).Rows.Count

        '1行目は見出し行
        '２行目以降はデータ行

        '*** レポート出力処理 ***
        For i = 0 To dtsLength - 1
            ' Fields are picked by name, so the CSV order is the order of these Write calls, with
            ' 携帯番号 before FAX番号, and the title row follows the same order.
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("大分類"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("中分類"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("小分類"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("名称"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("カナ"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("郵便"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("住所１"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("住所２"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("担当者"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("敬称"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("電話番号"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("携帯番号"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("FAX番号"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("メール"))
            txt.Write(",")
            ' Only the memo goes through TrimCRLF, so a line break or tab in it cannot split the
            ' record.
            txt.Write(TrimCRLF(CStr(dts.Tables(DataTableName).Rows(i).Item("メモ"))))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("検索用文字列"))
            txt.Write(",")
            txt.Write(dts.Tables(DataTableName).Rows(i).Item("一覧用注釈"))
            ' Each record ends with a lone carriage return, not CR+LF.
            txt.Write(vbCr)
        Next

        ' ストリームの終了
        txt.Close()
        ' After the loop i equals the row count with the header included, so i - 1 contacts were written.
        MsgBox("ＣＳＶファイルの書き出しを完了しました (" & (i - 1) & "件)")

        ' With three contacts the table holds four rows, so i ends at 4 and the message shows 3.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns Source with every CR, LF and tab removed, so "a", CR, LF, "b" becomes "ab". The
    ''' result is typed Object because no As clause is given.
    ''' </summary>
    Function TrimCRLF(ByVal Source As String)
        Dim i, pLen As Integer
        Dim RtnString As Object = ""

        If Source = "" Then
            Return RtnString
        End If

        pLen = Len(Source)
        ' And binds tighter than Or, so this reads (no CR and no LF and no tab) Or pLen = 0, and
        ' such text is returned unchanged.
        If InStr(1, Source, vbCr, CompareMethod.Text) < 1 And _
        InStr(1, Source, vbLf, CompareMethod.Text) < 1 And _
        InStr(1, Source, vbTab, CompareMethod.Text) < 1 Or _
        pLen = 0 Then
            RtnString = Source
            Return RtnString
        End If
        For i = 1 To pLen Step 1
            If Mid(Source, i, 1) <> vbLf And Mid(Source, i, 1) <> vbCr And Mid(Source, i, 1) <> vbTab Then
                RtnString = RtnString + Mid(Source, i, 1)
            End If
        Next i
        Return RtnString
    End Function

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub frmExport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing here frees the form whether it was closed by 戻る or after an export.
        Me.Dispose()
    End Sub
End Class
