' Imports address-book records from a comma-separated Shift_JIS file into the T_住所録 table, one
' confirmed record at a time. When the form is shown, ＣＳＶループ reads each line and copies the
' columns chosen in frmImport's combo boxes into this form's text boxes. It then asks whether to
' register the record; on Yes, 登録 reads those text boxes back, truncates them to the column sizes
' and inserts one row. データクリア empties the text boxes between records, so a value never carries
' over from one record to the next. The 登録済み flag is set by 登録 and read after the loop to decide
' whether the form closes itself.
Imports System.Data.SqlClient

Public Class frmDataImport

    '入力データからデータの新規作成（登録）
    Private Sub 登録()

        '登録先テーブルチェックと、
        Dim sConnectionSource As String
        ' Runs once per confirmed record and works only from the text boxes, so ＣＳＶループ must have
        ' filled them first. The connection string is rebuilt on every call from the value
        ' xmlRead.XMLDirectory holds after the settings file is read. That value is used as the
        ' server name, against the RDB database with Windows authentication.
        xmlRead.XmlReader("C:\DBSetting.xml")
        sConnectionSource = xmlRead.XMLDirectory
        ' The connection is never opened here; Fill and Update open and close it themselves when
        ' they find it closed, so it is left closed on every path.
        Dim Connection1 As New SqlConnection
        Connection1.ConnectionString = "Data Source=" & sConnectionSource & _
            ";Initial Catalog=RDB;Integrated Security=true"

        ' Any failure in the queries or the insert lands in the Catch, which shows the message and
        ' returns without setting 登録済み; the calling loop then carries on with the next record.
        Try
            Dim SqlBuilder As SqlCommandBuilder
            Dim SQLAdpt As SqlDataAdapter
            Dim SQLRow As DataRow

            ' Both queries fill the same table, and rows loaded by Fill are Unchanged, so the
            ' later Update sends an INSERT only for the one added row.
            Dim SevenDS As New DataSet("TempDS")

            Dim forDouch As String
            SQLAdpt = New SqlDataAdapter("SELECT * FROM T_住所録 as j " & _
                                        "WHERE j.名称 = @名称", _
                                        Connection1)
            ' The name is cut to 50 characters as it is stored below, so a long name finds its copy.
            SQLAdpt.SelectCommand.Parameters.AddWithValue("@名称", Strings.Left(txt名称.Text, 50))
            SQLAdpt.Fill(SevenDS, "TempDS")
            '合致データがあるか
            If SevenDS.Tables("TempDS").Rows.Count >= 1 Then
                ' A matching name only warns. Yes goes on to insert another row with the same
                ' name, and No cancels just this record so the loop moves to the next one.
                forDouch = MsgBox("同一名称[" & txt名称.Text & "]の住所録がすでに登録されています。" & vbCrLf & _
                                "登録を続けますか？", MsgBoxStyle.YesNo, "重複登録の確認")
                If forDouch = vbNo Then
                    MsgBox("登録をキャンセルしました")
                    Exit Sub
                End If
            End If

            '登録先テーブル
            SQLAdpt = New SqlDataAdapter("SELECT * FROM T_住所録", _
                                        Connection1)
            ' The whole table is loaded so the DataTable has every column the new row needs; the
            ' builder derives its INSERT from this single-table SELECT *.
            SQLAdpt.Fill(SevenDS, "TempDS")
            SqlBuilder = New SqlCommandBuilder(SQLAdpt)

            Dim SevenDT As System.Data.DataTable = SevenDS.Tables("TempDS")
            SQLRow = SevenDT.NewRow()

            '入力文字数の調整(超える場合は超える分を切り捨て)
            If txt大分類.Text.Length > 10 Then
                ' Each field is cut to its limit rather than rejected: for example, a 13-character
                ' 大分類 keeps its first 10. The limits are 10, 50, 14, 100 or 255 depending on the
                ' column.
                SQLRow("大分類") = txt大分類.Text.Substring(0, 10)
            Else
                SQLRow("大分類") = txt大分類.Text
            End If
            If txt中分類.Text.Length > 10 Then
                SQLRow("中分類") = txt中分類.Text.Substring(0, 10)
            Else
                SQLRow("中分類") = txt中分類.Text
            End If
            If txt小分類.Text.Length > 10 Then
                SQLRow("小分類") = txt小分類.Text.Substring(0, 10)
            Else
                SQLRow("小分類") = txt小分類.Text
            End If
            If txtカナ.Text.Length > 50 Then
                SQLRow("カナ") = txtカナ.Text.Substring(0, 50)
            Else
                SQLRow("カナ") = txtカナ.Text
            End If
            If txt名称.Text.Length > 50 Then
                SQLRow("名称") = txt名称.Text.Substring(0, 50)
            Else
                SQLRow("名称") = txt名称.Text
            End If
            '郵便は後で構成されている位置を再構築する処理が入る
            If txt郵便.Text.Length = 8 Then
                ' Postal codes are normalised by length. Eight characters are kept as they are,
                ' seven get a hyphen after the third (1234567 becomes 123-4567), more than eight
                ' are cut to eight, and fewer than seven are stored unchanged.
                SQLRow("郵便") = txt郵便.Text
            ElseIf txt郵便.Text.Length = 7 Then
                SQLRow("郵便") = txt郵便.Text.Substring(0, 3) & "-" & txt郵便.Text.Substring(3, 4)
            ElseIf txt郵便.Text.Length > 8 Then
                SQLRow("郵便") = txt郵便.Text.Substring(0, 8)
            Else
                SQLRow("郵便") = txt郵便.Text
            End If
            If txt住所１.Text.Length > 50 Then
                SQLRow("住所１") = txt住所１.Text.Substring(0, 50)
            Else
                SQLRow("住所１") = txt住所１.Text
            End If
            If txt住所２.Text.Length > 50 Then
                SQLRow("住所２") = txt住所２.Text.Substring(0, 50)
            Else
                SQLRow("住所２") = txt住所２.Text
            End If
            If txt担当者.Text.Length > 50 Then
                SQLRow("担当者") = txt担当者.Text.Substring(0, 50)
            Else
                SQLRow("担当者") = txt担当者.Text
            End If
            If txt敬称.Text.Length > 10 Then
                SQLRow("敬称") = txt敬称.Text.Substring(0, 10)
            Else
                SQLRow("敬称") = txt敬称.Text
            End If
            If txt電話番号.Text.Length > 14 Then
                SQLRow("電話番号") = txt電話番号.Text.Substring(0, 14)
            Else
                SQLRow("電話番号") = txt電話番号.Text
            End If
            If txt携帯番号.Text.Length > 14 Then
                SQLRow("携帯番号") = txt携帯番号.Text.Substring(0, 14)
            Else
                SQLRow("携帯番号") = txt携帯番号.Text
            End If
            If txtFAX番号.Text.Length > 14 Then
                SQLRow("FAX番号") = txtFAX番号.Text.Substring(0, 14)
            Else
                SQLRow("FAX番号") = txtFAX番号.Text
            End If
            If txtメール.Text.Length > 100 Then
                SQLRow("メール") = txtメール.Text.Substring(0, 100)
            Else
                SQLRow("メール") = txtメール.Text
            End If
            If txt検索用文字列.Text.Length > 50 Then
                SQLRow("検索用文字列") = txt検索用文字列.Text.Substring(0, 50)
            Else
                SQLRow("検索用文字列") = txt検索用文字列.Text
            End If
            If txt一覧用注釈.Text.Length > 10 Then
                SQLRow("一覧用注釈") = txt一覧用注釈.Text.Substring(0, 10)
            Else
                SQLRow("一覧用注釈") = txt一覧用注釈.Text
            End If
            If txtメモ.Text.Length > 255 Then
                SQLRow("メモ") = txtメモ.Text.Substring(0, 255)
            Else
                SQLRow("メモ") = txtメモ.Text
            End If
            SQLRow("優先度") = 0    'デフォルトは0
            SQLRow("無効") = False

            SevenDT.Rows.Add(SQLRow)
            ' The added row is marked Added, so Update inserts it through the command the builder
            ' derived.
            SQLAdpt.Update(SevenDT)
            Connection1.Close()

            ' Close() here disposes the form at once under Mono (FormClosed runs Dispose) while the
            ' reading loop still uses it, so the form closes once the loop has ended.
            登録済み = True

        Catch ex As Exception
            Connection1.Close()
            MessageBox.Show(ex.Message, "接続エラー")
        End Try
    End Sub

    '7.データラインのループ
    Private Sub ＣＳＶループ()

        ' The file path comes from frmImport. An empty path stops here, before the parser is
        ' opened, and leaves 登録済み False so the form stays open.
        If frmImport.txtDirectory.Text = "" Then
            MsgBox("読み込むファイルが不明です" & vbCrLf & vbCrLf & _
                        "処理を一旦「中断」してファイルを指定し直してください", _
                        MsgBoxStyle.OkOnly, "ファイル不明")
            Exit Sub
        End If
        ' The file is read as Shift_JIS and split on commas, with quoted fields handled by
        ' TextFieldParser. The Using block disposes the reader on every exit, including Cancel.
        Using MyReader As New Microsoft.VisualBasic.FileIO. _
        TextFieldParser(frmImport.txtDirectory.Text, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Dim currentRow As String()
            Dim line As String
            Dim cnt As Integer
            '読込テキストの形式指示
            '区切文字
            MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            'delimiter 区切り子
            MyReader.SetDelimiters(",")
            cnt = 0
            currentRow = New String() {""}

            ' Every line, the first included, is treated as a record. cnt counts each line read,
            ' skipped ones too, and appears in the prompt as the record's 1-based position.
            While Not MyReader.EndOfData

                cnt = cnt + 1
                currentRow = MyReader.ReadFields()

                ' Each mapping combo's text must begin with a zero-based column number followed by
                ' a colon, and the record must have that column. For "3:住所" the text before the
                ' colon is "3", so currentRow(3) is copied. An empty combo leaves its text box
                ' untouched.
                If frmImport.cmb大分類.Text <> "" Then
                    txt大分類.Text = currentRow(CInt(frmImport.cmb大分類.Text.Substring(0, frmImport.cmb大分類.Text.IndexOf(":"))))
                End If
                If frmImport.cmb中分類.Text <> "" Then
                    txt中分類.Text = currentRow(CInt(frmImport.cmb中分類.Text.Substring(0, frmImport.cmb中分類.Text.IndexOf(":"))))
                End If
                If frmImport.cmb小分類.Text <> "" Then
                    txt小分類.Text = currentRow(CInt(frmImport.cmb小分類.Text.Substring(0, frmImport.cmb小分類.Text.IndexOf(":"))))
                End If
                ' カナ and 名称 may join two columns. With both combos set, fields "A" and "B" give
                ' "AB"; with only one set, that column alone is used; with neither set, the box is
                ' not touched.
                If frmImport.cmbカナ１.Text <> "" And frmImport.cmbカナ２.Text <> "" Then
                    txtカナ.Text = currentRow(CInt(frmImport.cmbカナ１.Text.Substring(0, frmImport.cmbカナ１.Text.IndexOf(":")))) & _
                                    currentRow(CInt(frmImport.cmbカナ２.Text.Substring(0, frmImport.cmbカナ２.Text.IndexOf(":"))))
                End If
                If frmImport.cmbカナ１.Text = "" And frmImport.cmbカナ２.Text <> "" Then
                    txtカナ.Text = currentRow(CInt(frmImport.cmbカナ２.Text.Substring(0, frmImport.cmbカナ２.Text.IndexOf(":"))))
                End If
                If frmImport.cmbカナ１.Text <> "" And frmImport.cmbカナ２.Text = "" Then
                    txtカナ.Text = currentRow(CInt(frmImport.cmbカナ１.Text.Substring(0, frmImport.cmbカナ１.Text.IndexOf(":"))))
                End If
                If frmImport.cmb名称１.Text <> "" And frmImport.cmb名称２.Text <> "" Then
                    txt名称.Text = currentRow(CInt(frmImport.cmb名称１.Text.Substring(0, frmImport.cmb名称１.Text.IndexOf(":")))) & _
                                    currentRow(CInt(frmImport.cmb名称２.Text.Substring(0, frmImport.cmb名称２.Text.IndexOf(":"))))
                End If
                If frmImport.cmb名称１.Text = "" And frmImport.cmb名称２.Text <> "" Then
                    txt名称.Text = currentRow(CInt(frmImport.cmb名称２.Text.Substring(0, frmImport.cmb名称２.Text.IndexOf(":"))))
                End If
                If frmImport.cmb名称１.Text <> "" And frmImport.cmb名称２.Text = "" Then
                    txt名称.Text = currentRow(CInt(frmImport.cmb名称１.Text.Substring(0, frmImport.cmb名称１.Text.IndexOf(":"))))
                End If
                If frmImport.cmb郵便番号.Text <> "" Then
                    txt郵便.Text = currentRow(CInt(frmImport.cmb郵便番号.Text.Substring(0, frmImport.cmb郵便番号.Text.IndexOf(":"))))
                End If
                If frmImport.cmb住所１.Text <> "" Then
                    txt住所１.Text = currentRow(CInt(frmImport.cmb住所１.Text.Substring(0, frmImport.cmb住所１.Text.IndexOf(":"))))
                End If
                If frmImport.cmb住所２.Text <> "" Then
                    txt住所２.Text = currentRow(CInt(frmImport.cmb住所２.Text.Substring(0, frmImport.cmb住所２.Text.IndexOf(":"))))
                End If
                If frmImport.cmb担当者.Text <> "" Then
                    txt担当者.Text = currentRow(CInt(frmImport.cmb担当者.Text.Substring(0, frmImport.cmb担当者.Text.IndexOf(":"))))
                End If
                If frmImport.cmb敬称.Text <> "" Then
                    txt敬称.Text = currentRow(CInt(frmImport.cmb敬称.Text.Substring(0, frmImport.cmb敬称.Text.IndexOf(":"))))
                End If
                If frmImport.cmb電話番号.Text <> "" Then
                    txt電話番号.Text = currentRow(CInt(frmImport.cmb電話番号.Text.Substring(0, frmImport.cmb電話番号.Text.IndexOf(":"))))
                End If
                If frmImport.cmbFAX番号.Text <> "" Then
                    txtFAX番号.Text = currentRow(CInt(frmImport.cmbFAX番号.Text.Substring(0, frmImport.cmbFAX番号.Text.IndexOf(":"))))
                End If
                If frmImport.cmb携帯電話.Text <> "" Then
                    txt携帯番号.Text = currentRow(CInt(frmImport.cmb携帯電話.Text.Substring(0, frmImport.cmb携帯電話.Text.IndexOf(":"))))
                End If
                If frmImport.cmbメール.Text <> "" Then
                    txtメール.Text = currentRow(CInt(frmImport.cmbメール.Text.Substring(0, frmImport.cmbメール.Text.IndexOf(":"))))
                End If
                If frmImport.cmb検索用文字.Text <> "" Then
                    txt検索用文字列.Text = currentRow(CInt(frmImport.cmb検索用文字.Text.Substring(0, frmImport.cmb検索用文字.Text.IndexOf(":"))))
                End If
                If frmImport.cmb一覧注釈.Text <> "" Then
                    txt一覧用注釈.Text = currentRow(CInt(frmImport.cmb一覧注釈.Text.Substring(0, frmImport.cmb一覧注釈.Text.IndexOf(":"))))
                End If
                If frmImport.cmbメモ.Text <> "" Then
                    txtメモ.Text = currentRow(CInt(frmImport.cmbメモ.Text.Substring(0, frmImport.cmbメモ.Text.IndexOf(":"))))
                End If

                ' The loop runs from Shown, so the user sees the record behind the prompt.
                Me.Visible = True

                ' Yes registers the record and No skips it; in both cases the boxes are cleared
                ' before the next line. Cancel ends the whole import at once, without the
                ' completion message.
                line = MessageBox.Show("このデータを読み込みますか？ (" & cnt & "件目)" & vbCrLf & vbCrLf & _
                                "(処理中止は[ｷｬﾝｾﾙ])", "読込確認", MessageBoxButtons.YesNoCancel)
                '１データひとまとまりの登録処理
                If line = DialogResult.Yes Then
                    '登録ルーチンへ
                    登録()
                ElseIf line = DialogResult.Cancel Then
                    Exit Sub
                End If

                データクリア()

            End While

            ' Reached only when the file has been read to its end.
            MsgBox("読込完了")

        End Using

    End Sub

    Private Sub frmDataImport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Set only after a successful Update and never reset here, so a single registered record is
    ''' enough for the form to close itself after the loop.
    ''' </summary>
    Private 登録済み As Boolean

    Private Sub frmDataImport_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ＣＳＶループ()
        ' BeginInvoke queues Close to run after this Shown handler has returned, so the form is
        ' not closed from inside the handler. When nothing was registered, the form stays open for
        ' the user to close with 中断する.
        If 登録済み Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

    End Sub

    Private Sub btn中断する_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn中断する.Click
        ' Closing raises FormClosed, which then disposes the form.
        Me.Close()
    End Sub

    Private Sub データクリア()
        ' Empties the seventeen text boxes the loop fills, so a column left unmapped in frmImport
        ' never carries a value over from the previous record.
        txt大分類.Text = ""
        txt中分類.Text = ""
        txt小分類.Text = ""
        txtカナ.Text = ""
        txt名称.Text = ""
        txt郵便.Text = ""
        txt住所１.Text = ""
        txt住所２.Text = ""
        txt担当者.Text = ""
        txt敬称.Text = ""
        txt電話番号.Text = ""
        txt携帯番号.Text = ""
        txtFAX番号.Text = ""
        txtメール.Text = ""
        txt検索用文字列.Text = ""
        txt一覧用注釈.Text = ""
        txtメモ.Text = ""
    End Sub
End Class
