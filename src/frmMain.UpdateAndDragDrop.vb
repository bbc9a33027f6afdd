' Lets the main form save edits of the record shown in the detail fields back to T_住所録, delete or
' restore records while the invalid-record mode (Mflg) is on, lay out a label sheet grid from the
' chosen label file, and move entries by drag and drop between the address list, the sheet grid,
' the destination and sender fields and the trash label. A drag starts in a MouseDown handler,
' which stores mouseDownPoint and, for every source except the list, the source text in strNo and
' a control tag in strTextBox (plus intX/intY for a sheet cell). The matching MouseMove starts
' DoDragDrop only after the pointer leaves the system drag rectangle, and the DragDrop handlers
' read that shared state and then reset it. Each drop of a list row onto the sheet or the
' destination opens its own adapter round trip and adds one to that record's 優先度.
Imports System.Data.SqlClient
Imports Excel_Export

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region "住所一覧：更新ボタン"

    Private Sub btn更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn更新.Click

        ' Only an empty number is rejected here; the text is turned into an Integer on the next
        ' line and used as the key of the SELECT.
        If txtNo.Text = "" Then
            MsgBox("更新するデータが特定できません")
            Exit Sub
        End If

        ' The record number is the one of the contact shown in 詳細 (txtNo), which the user edits.
        Dim intDataNo As Integer = txtNo.Text


        Dim con As New SqlConnection
        ' XmlReader must run before XMLDirectory is read, because that value becomes the Data
        ' Source; the catalog RDB and Windows authentication are fixed.
        xmlRead.XmlReader("C:\DBSetting.xml")
        con.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & _
                               ";Initial Catalog=RDB;Integrated Security=true"


        ' The filter is a parameter, so the typed number reaches the server as a value; Fill opens
        ' and closes the connection on its own when it is closed.
        Dim sqlSelect As String = "SELECT * FROM T_住所録 as j WHERE j.No = @No"

        Dim dAdapter As New SqlDataAdapter(sqlSelect, con)
        dAdapter.SelectCommand.Parameters.AddWithValue("@No", intDataNo)

        Dim ds As New DataSet
        dAdapter.Fill(ds, "J")

        '単一テーブル（主キーあり）の場合、下記関数で自動的にupdate文を作成してくれる
        Dim cBuilder As New SqlCommandBuilder(dAdapter)

        Dim table As DataTable = ds.Tables("J")
        ' If no row has that No, the table is empty and Rows(0) throws, so nothing below runs.
        Dim brow As DataRow = table.Rows(0)   '更新する行を選択する

        ' Three cases: normal mode copies every detail control into the row; invalid-record mode
        ' with 無効 checked deletes it; invalid-record mode with 無効 cleared revives it. The Update
        ' further down writes whichever change was made.
        If Mflg = False Then
            '更新処理
            brow("大分類") = cmb詳細大分類.Text
            brow("中分類") = cmb詳細中分類.Text
            brow("小分類") = cmb詳細小分類.Text
            brow("名称") = txt名称.Text
            brow("カナ") = txtカナ.Text
            brow("郵便") = txt郵便.Text
            brow("住所１") = txt住所１.Text
            brow("住所２") = txt住所２.Text
            brow("担当者") = txt担当者.Text
            brow("敬称") = txt敬称.Text
            brow("電話番号") = txt電話番号.Text
            brow("携帯番号") = txt携帯番号.Text
            brow("FAX番号") = txtFAX番号.Text
            brow("メール") = txtメール.Text
            brow("検索用文字列") = txt検索用文字列.Text
            brow("一覧用注釈") = txt一覧用注釈.Text
            brow("メモ") = txtメモ.Text
            brow("差出人番号") = txt差出人番号.Text

            ' 無効 is stored as 1 or 0, not as a Boolean.
            If chk無効.Checked Then
                brow("無効") = 1
            Else
                brow("無効") = 0
            End If

        ElseIf Mflg And chk無効.Checked Then '削除モード
            ' Delete only marks the row; the DELETE statement is built by the command builder and
            ' sent by Update below. On cancel the row is unchanged, so Update sends nothing for
            ' it.
            Dim intYNcancel As String = MsgBox("[" & brow("名称") & "]を完全に削除します", vbOKCancel, "削除の確認")
            If intYNcancel = vbOK Then
                brow.Delete()
            Else
                MsgBox("キャンセルしました")
            End If

        ElseIf Mflg And Not chk無効.Checked Then '復活モード

            ' Only the flag changes; every other column keeps its stored value.
            brow("無効") = 0
            MsgBox("データを復活しました")

        End If


        'データセットをデータベースへ転送

        '転送する
        dAdapter.Update(table)

        '切断する
        con.Close()

        '各コンボリストを更新
        分類設定()
        住所リスト更新()
        ' The combo lists and the address list are reloaded after the write so they show the new
        ' data. This message appears in every mode, including after a cancelled delete.
        MessageBox.Show("更新完了")
    End Sub
#End Region

#Region "データクリア"
    ''' <summary>
    ''' Resets the whole form to an unselected state: detail fields, current cells of three grids,
    ''' the label sheet contents and the label and mail fields. Focus ends in the search box.
    ''' </summary>
    Private Sub データクリア()
        txtNo.Text = ""
        cmb詳細大分類.Text = ""
        cmb詳細中分類.Text = ""
        cmb詳細小分類.Text = ""
        txt名称.Text = ""
        txtカナ.Text = ""
        txt郵便.Text = ""
        txt住所１.Text = ""
        txt住所２.Text = ""
        txt担当者.Text = ""
        txt敬称.Text = ""
        txt電話番号.Text = ""
        txtFAX番号.Text = ""
        txt携帯番号.Text = ""
        txtメール.Text = ""
        txt検索用文字列.Text = ""
        txt一覧用注釈.Text = ""
        txtメモ.Text = ""
        txt差出人番号.Text = ""
        chk無効.Checked = False
        ' Unchecking fires chk更新許可_CheckedChanged when it was checked, which disables the update
        ' button until the user checks it again.
        chk更新許可.Checked = False
        ' With no current cell, btnラベルプレビュー_Click sees Nothing and refuses to print.
        dgv住所一覧.CurrentCell = Nothing
        dgvエクセルリスト.CurrentCell = Nothing
        dgvラベル印刷用ファイル.CurrentCell = Nothing

        ' Only rows are removed; the columns from the last label layout remain until another label
        ' file is clicked.
        dgv用紙.Rows.Clear()
        dgv用紙.Refresh()

        txt検索文字.Text = ""
        txt発送先.Text = ""
        cmb差出人.Text = ""
        txt印刷用メモ.Text = ""
        txtラベル備考１.Text = ""
        txtラベル備考２.Text = ""
        txt備考１.Text = ""
        txt備考２.Text = ""
        txtメール宛先.Text = ""
        txtメール件名.Text = ""
        txtメール本文.Text = ""
        txt宛先メールアドレス.Text = ""
        cmbメール送信者.Text = ""
        txt送信者メールアドレス.Text = ""
        txt検索文字.Focus()

    End Sub
#End Region

    ''' <summary>
    ''' Flips Mflg and shows the marker and button text for the chosen mode. Clearing and reloading
    ''' afterwards keeps a record chosen in the old mode out of the detail fields.
    ''' </summary>
    Private Sub 無効データの表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 無効データの表示ToolStripMenuItem.Click
        If Mflg = False Then
            Mflg = True
            txt無効データ表示.Visible = True
            btn更新.Text = "削除"
        Else
            Mflg = False
            txt無効データ表示.Visible = False
            btn更新.Text = "このデータを更新"
        End If
        データクリア()
        住所リスト更新()

    End Sub

    ''' <summary>
    ''' The update button stays enabled exactly while the permission box is checked.
    ''' </summary>
    Private Sub chk更新許可_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk更新許可.CheckedChanged
        If chk更新許可.Checked Then
            btn更新.Enabled = True
        Else
            btn更新.Enabled = False
        End If
    End Sub

    Private Sub txt検索文字_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt検索文字.KeyUp

    End Sub


    ''' <summary>
    ''' Rebuilds the sheet grid so it has one cell per label on the chosen label file.
    ''' </summary>
    Private Sub dgvラベル印刷用ファイル_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvラベル印刷用ファイル.CellClick
        Dim I As Integer

        ' VB evaluates the For bound once, so removing index 0 Count times empties the collection.
        For I = 0 To dgv用紙.Rows.Count - 1
            dgv用紙.Rows.RemoveAt(0)
        Next

        For I = 0 To dgv用紙.Columns.Count - 1
            dgv用紙.Columns.RemoveAt(0)
        Next

        Dim intLabelCode, intLabelX, intLabelY As Integer
        Dim intHeight As Integer
        ' Code, column count and row count come from the current row of the label file grid.
        intLabelCode = dgvラベル印刷用ファイル.Item("ラベルコード", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        intLabelX = dgvラベル印刷用ファイル.Item("ラベル列", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        intLabelY = dgvラベル印刷用ファイル.Item("ラベル行", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value


        ' Each column gets its number as both name and header text, for example "1" to "3" for a
        ' three-column sheet.
        For I = 1 To intLabelX
            '列数を決定
            dgv用紙.Columns.Add(I, I)
        Next

        intHeight = dgv用紙.Height


        ' The "/" operator gives a Double, and assigning it to the Integer height rounds it. With
        ' height 302 and 4 rows, 302/4 - 1 = 74.5 rounds to 74, so 4 rows take 296 pixels and fit.
        If intHeight Mod intLabelY = 0 Then
            dgv用紙.RowTemplate.Height = intHeight / intLabelY
        Else
            dgv用紙.RowTemplate.Height = intHeight / intLabelY - 1
        End If


        ' A row template height only affects rows added after it is set, so the last row can be
        ' given a different height.
        For I = 1 To intLabelY
            '行数を決定

            If I = intLabelY Then
                If intHeight Mod intLabelY = 0 Then
                    ' Only when the height divides evenly is the last row made shorter: with 300
                    ' and 4 rows, rows are 75 high and the last is 75 - 4/3 ≈ 73.67, rounded to
                    ' 74, giving 299 in total.
                    dgv用紙.RowTemplate.Height = intHeight / intLabelY - intLabelY / 3
                End If
                dgv用紙.Rows.Add()
            Else
                dgv用紙.Rows.Add()

            End If

        Next
        ' Columns share the width, and row heights stay as computed because auto sizing and user
        ' resizing are both off.
        dgv用紙.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgv用紙.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        dgv用紙.AllowUserToResizeColumns = False
        dgv用紙.AllowUserToResizeRows = False

    End Sub

#Region "一覧のマウスキャプチャーを処理する"
    ''' <summary>
    ''' A press on the list starts a drag only once the pointer leaves a DragSize rectangle centred
    ''' on the press point. With a 4×4 drag size and a press at (100,50) the rectangle spans x 98 to
    ''' 101, so moving to (102,50) starts the drag.
    ''' </summary>
    Private Sub dgv住所一覧_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv住所一覧.MouseMove
        'マウスのボタンが押されているか調べる
        If mouseDownPoint.IsEmpty = False Then
            'マウスが動いた距離を調べる
            Dim moveRect As New Rectangle( _
                CInt(mouseDownPoint.X - SystemInformation.DragSize.Width / 2), _
                CInt(mouseDownPoint.Y - SystemInformation.DragSize.Height / 2), _
                SystemInformation.DragSize.Width, _
                SystemInformation.DragSize.Height)
            Dim _dt As DataTable
            Dim dde As DragDropEffects
            Dim senderGrid As DataGridView
            Dim dr As DataRow
            Dim rowIndex As Integer
            Dim hti As DataGridView.HitTestInfo
            If moveRect.Contains(e.X, e.Y) = False Then
                senderGrid = CType(sender, DataGridView)

                'マウスの下にある行の取得
                hti = senderGrid.HitTest(e.X, e.Y)
                '何行目か調べ、取得する
                rowIndex = hti.RowIndex
                ' Headers and empty space give -1; the press point is kept, so a later move over a
                ' row can still start the drag.
                If rowIndex < 0 Then
                    Return
                End If

                ' DataSource is taken as a DataTable, and the grid row index is used directly as
                ' the table row index.
                _dt = dgv住所一覧.DataSource

                '擬似的な行を作成する(DataRow)DBから取得
                dr = _dt.Rows(rowIndex)

                ' DoDragDrop blocks until the drop ends; the payload is a DataRow, which is how
                ' the drop targets tell a list row from dragged text.
                dde = senderGrid.DoDragDrop(dr, (DragDropEffects.All Or DragDropEffects.Link))

                'ドラッグ終了後
                mouseDownPoint = Point.Empty
            End If

        End If

    End Sub
#End Region


#Region "マウスが押された時（ドラッグ元の記憶）"
    ''' <summary>
    ''' The list stores only the point; the DataRow is taken from the grid at drag time.
    ''' </summary>
    Private Sub dgv住所一覧_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv住所一覧.MouseDown
        mouseDownPoint = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Remembers the pressed sheet cell (intX its column, intY its row) and its text.
    ''' </summary>
    Private Sub dgv用紙_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv用紙.MouseDown
        ' A press outside any cell keeps the cell and text from the previous press. An empty cell
        ' leaves strNo equal to Nothing in VB string comparison, which stops dgv用紙_MouseMove from
        ' starting a drag.
        mouseDownPoint = New Point(e.X, e.Y)
        Dim hti As DataGridView.HitTestInfo = dgv用紙.HitTest(e.X, e.Y)
        If hti.RowIndex >= 0 AndAlso hti.ColumnIndex >= 0 Then
            intX = hti.ColumnIndex
            intY = hti.RowIndex
            strNo = CStr(dgv用紙.Item(intX, intY).Value)
            ' strTextBox names the source so the trash drop knows which control to clear.
            strTextBox = "ラベル"
        End If
    End Sub

    ''' <summary>
    ''' The destination, sender and mail fields all store their whole text and their own tag the
    ''' same way; intX and intY are not touched.
    ''' </summary>
    Private Sub txt発送先_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt発送先.MouseDown
        mouseDownPoint = New Point(e.X, e.Y)
        strNo = txt発送先.Text
        strTextBox = "発送先"
    End Sub

    Private Sub cmb差出人_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmb差出人.MouseDown
        mouseDownPoint = New Point(e.X, e.Y)
        strNo = cmb差出人.Text
        strTextBox = "差出人"
    End Sub

    Private Sub txtメール宛先_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtメール宛先.MouseDown
        mouseDownPoint = New Point(e.X, e.Y)
        strNo = txtメール宛先.Text
        strTextBox = "メール宛先"
    End Sub

    Private Sub cmbメール送信者_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbメール送信者.MouseDown
        mouseDownPoint = New Point(e.X, e.Y)
        strNo = cmbメール送信者.Text
        strTextBox = "メール送信者"
    End Sub
#End Region

    ''' <summary>
    ''' Releasing the button without a drag cancels the pending drag from the list.
    ''' </summary>
    Private Sub dgv住所一覧_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv住所一覧.MouseUp
        'マウスのボタンが上げられたときは、マウスのカーソルの位置の記憶を持っているのをやめる
        mouseDownPoint = Point.Empty
    End Sub

#Region "各他コントロールを用紙にドロップ:Enter" '他処理へ
    ''' <summary>
    ''' Both list rows and text are accepted as Move, which lies within the All or Link effects the
    ''' drag sources allow.
    ''' </summary>
    Private Sub dgv用紙_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv用紙.DragEnter

        If e.Data.GetDataPresent(GetType(DataRow)) Or e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
#End Region

#Region "各他コントロールを用紙にドロップ:Drop"    '他処理へ
    ''' <summary>
    ''' A list row puts "No: 名称" of the list's current row into the cell under the pointer, for
    ''' example "12: 山田" for No 12. Text moves a cell's value.
    ''' </summary>
    Private Sub dgv用紙_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv用紙.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            ' DragEventArgs gives screen coordinates, so they are converted before HitTest.
            mouseUPPoint = dgv用紙.PointToClient(New Point(e.X, e.Y))
            Dim hti As DataGridView.HitTestInfo = dgv用紙.HitTest(mouseUPPoint.X, mouseUPPoint.Y)
            ' A drop outside every cell places nothing and counts no use.
            If hti.ColumnIndex < 0 OrElse hti.RowIndex < 0 Then Exit Sub
            ' The cell text comes from the list's current row, not from the dragged DataRow.
            dgv用紙.Item(hti.ColumnIndex, hti.RowIndex).Value = dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value & ": " & dgv住所一覧.Item("名称", dgv住所一覧.CurrentCell.RowIndex).Value

            Dim con As New SqlConnection
            xmlRead.XmlReader("C:\DBSetting.xml")
            con.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & _
                               ";Initial Catalog=RDB;Integrated Security=true"


            Dim sqlSelect As String = "SELECT * FROM T_住所録 as j WHERE j.No = @No"

            Dim dAdapter As New SqlDataAdapter(sqlSelect, con)
            dAdapter.SelectCommand.Parameters.AddWithValue("@No", dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value)

            Dim ds As New DataSet
            dAdapter.Fill(ds, "J")

            '単一テーブル（主キーあり）の場合、下記関数で自動的にupdate文を作成してくれる
            Dim cBuilder As New SqlCommandBuilder(dAdapter)

            Dim table As DataTable = ds.Tables("J")
            Dim brow As DataRow = table.Rows(0)   '更新する行を選択する

            ' Each successful drop adds one to the record's 優先度 in the database.
            brow("優先度") = brow("優先度") + 1


            'データセットをデータベースへ転送

            '転送する
            dAdapter.Update(table)

            '切断する
            con.Close()

        ElseIf e.Data.GetDataPresent(GetType(String)) And strNo <> Nothing Then
            ' Text is written into the target cell. When the target differs from the pressed cell,
            ' that cell is cleared, so the entry moves: a drag from column 0, row 1 to column 2,
            ' row 3 leaves 0,1 empty.
            mouseUPPoint = dgv用紙.PointToClient(New Point(e.X, e.Y))
            Dim hti As DataGridView.HitTestInfo = dgv用紙.HitTest(mouseUPPoint.X, mouseUPPoint.Y)

            ' A cell dropped outside every cell stays where it was.
            If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
                dgv用紙.Item(hti.ColumnIndex, hti.RowIndex).Value = strNo

                If hti.ColumnIndex <> intX Or hti.RowIndex <> intY Then
                    dgv用紙.Item(intX, intY).Value = Nothing
                End If
            End If

            ' Assigning Nothing sets the Integer fields intX and intY to 0 and ends the drag.
            strNo = Nothing
            intX = Nothing
            intY = Nothing
        End If
    End Sub


#End Region

#Region "用紙のマウスキャプチャーを処理する"
    ''' <summary>
    ''' Unlike the list, this handler needs the left button held and a non-empty strNo set by
    ''' dgv用紙_MouseDown.
    ''' </summary>
    Private Sub dgv用紙_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv用紙.MouseMove
        'マウスのボタンが押されているか調べる
        If mouseDownPoint.IsEmpty = False AndAlso e.Button = MouseButtons.Left Then
            'マウスが動いた距離を調べる
            Dim moveRect As New Rectangle( _
                CInt(mouseDownPoint.X - System.Windows.Forms.SystemInformation.DragSize.Width / 2), _
                CInt(mouseDownPoint.Y - SystemInformation.DragSize.Height / 2), _
                SystemInformation.DragSize.Width, _
                SystemInformation.DragSize.Height)
            Dim dde As DragDropEffects
            Dim senderGrid As DataGridView
            Dim rowIndex As Integer
            Dim hti As DataGridView.HitTestInfo
            If moveRect.Contains(e.X, e.Y) = False AndAlso strNo <> Nothing Then
                senderGrid = CType(sender, DataGridView)

                'マウスの下にある行の取得
                hti = senderGrid.HitTest(e.X, e.Y)
                '何行目か調べ、取得する
                rowIndex = hti.RowIndex
                If rowIndex < 0 Then
                    Return
                End If

                ' The payload is the value of the cell under the pointer when the drag begins,
                ' sent as an Object.
                dde = _
                senderGrid.DoDragDrop(dgv用紙.Item(hti.ColumnIndex, hti.RowIndex).Value, _
                    (DragDropEffects.All Or DragDropEffects.Link))

                'ドラッグ終了後
                mouseDownPoint = Point.Empty
            End If

        End If

    End Sub
#End Region

    ''' <summary>
    ''' The trash accepts the same data types as the sheet, but its drop handler acts only on text.
    ''' </summary>
    Private Sub lblゴミ箱_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblゴミ箱.DragEnter
        If e.Data.GetDataPresent(GetType(DataRow)) Or e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Clears whichever control strTextBox names. The mail recipient also loses its address and
    ''' txtメールNo, and the mail sender its address.
    ''' </summary>
    Private Sub lblゴミ箱_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblゴミ箱.DragDrop
        If e.Data.GetDataPresent(GetType(String)) And strNo <> Nothing Then

            ' An unknown tag clears nothing, but the drag state below is still reset.
            Select Case strTextBox

                Case "ラベル"
                    dgv用紙.Item(intX, intY).Value = Nothing

                Case "差出人"
                    cmb差出人.Text = ""

                Case "発送先"
                    txt発送先.Text = ""

                Case "メール宛先"
                    txtメール宛先.Text = ""
                    txt宛先メールアドレス.Text = ""
                    txtメールNo.Text = ""

                Case "メール送信者"
                    cmbメール送信者.Text = ""
                    txt送信者メールアドレス.Text = ""
            End Select
            strNo = Nothing
            intX = Nothing
            intY = Nothing
            strTextBox = ""
        End If

    End Sub


    ''' <summary>
    ''' Both a sheet cell and a label file row must be current. The file, code, name, column count
    ''' and row count of the chosen label file are handed to ExcelPrint before LabelPrint is called
    ''' with _testFlg set to False.
    ''' </summary>
    Private Sub btnラベルプレビュー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnラベルプレビュー.Click

        If IsNothing(dgv用紙.CurrentCell) OrElse IsNothing(dgvラベル印刷用ファイル.CurrentCell) Then
            MsgBox("印刷するエクセルファイルを選んでください")
            Exit Sub
        End If
        Dim fx As New Excel_Export.ExcelPrint

        fx._xslFile = dgvラベル印刷用ファイル.Item("ラベルエクセルファイル", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        fx._code = dgvラベル印刷用ファイル.Item("ラベルコード", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        fx._name = dgvラベル印刷用ファイル.Item("ラベル名称", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        fx._X = dgvラベル印刷用ファイル.Item("ラベル列", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        fx._Y = dgvラベル印刷用ファイル.Item("ラベル行", dgvラベル印刷用ファイル.CurrentCell.RowIndex).Value
        fx._testFlg = False


        fx.LabelPrint()
        fx = Nothing


    End Sub

    Private Sub txt差出人_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(DataRow)) Or e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub txt差出人_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If e.Data.GetDataPresent(GetType(DataRow)) Then

            cmb差出人.Text = dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value & ": " & dgv住所一覧.Item("名称", dgv住所一覧.CurrentCell.RowIndex).Value

            Dim con As New SqlConnection
            xmlRead.XmlReader("C:\DBSetting.xml")
            con.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & _
                               ";Initial Catalog=RDB;Integrated Security=true"


            Dim sqlSelect As String = "SELECT * FROM T_住所録 as j WHERE j.No = @No"

            Dim dAdapter As New SqlDataAdapter(sqlSelect, con)
            dAdapter.SelectCommand.Parameters.AddWithValue("@No", dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value)

            Dim ds As New DataSet
            dAdapter.Fill(ds, "J")

            '単一テーブル（主キーあり）の場合、下記関数で自動的にupdate文を作成してくれる
            Dim cBuilder As New SqlCommandBuilder(dAdapter)

            Dim table As DataTable = ds.Tables("J")
            Dim brow As DataRow = table.Rows(0)   '更新する行を選択する

            brow("優先度") = brow("優先度") + 1


            'データセットをデータベースへ転送

            '転送する
            dAdapter.Update(table)

            '切断する
            con.Close()
        End If

    End Sub

#Region "文字列ドラッグ"
    Private Sub txt差出人_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'マウスのボタンが押されているか調べる
        If mouseDownPoint.IsEmpty = False Then
            'マウスが動いた距離を調べる
            Dim moveRect As New Rectangle( _
                CInt(mouseDownPoint.X - System.Windows.Forms.SystemInformation.DragSize.Width / 2), _
                CInt(mouseDownPoint.Y - SystemInformation.DragSize.Height / 2), _
                SystemInformation.DragSize.Width, _
                SystemInformation.DragSize.Height)
            Dim dde As DragDropEffects
            Dim senderBox As TextBox
            If moveRect.Contains(e.X, e.Y) = False AndAlso strNo <> Nothing Then
                senderBox = CType(sender, TextBox)
                dde = _
                senderBox.DoDragDrop(cmb差出人.Text, _
                    (DragDropEffects.All Or DragDropEffects.Link))
                'ドラッグ終了後
                mouseDownPoint = Point.Empty
            End If

        End If

    End Sub
#End Region

    Private Sub 認証コード設定ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub 印刷用エクセル登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷用エクセル登録ToolStripMenuItem.Click
        frm印刷用エクセル登録.ShowDialog()
    End Sub

#Region "宛先：発送先"
    ''' <summary>
    ''' Accepts list rows and text alike, although txt発送先_DragDrop acts only on list rows.
    ''' </summary>
    Private Sub txt発送先_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt発送先.DragEnter
        If e.Data.GetDataPresent(GetType(DataRow)) Or e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Sets the destination to "No: 名称" of the list's current row and adds one to that record's
    ''' 優先度, through the same select, command builder and Update sequence as the sheet drop.
    ''' </summary>
    Private Sub txt発送先_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt発送先.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            txt発送先.Text = dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value & ": " & dgv住所一覧.Item("名称", dgv住所一覧.CurrentCell.RowIndex).Value
            Dim con As New SqlConnection
            xmlRead.XmlReader("C:\DBSetting.xml")
            con.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & _
                               ";Initial Catalog=RDB;Integrated Security=true"

            Dim sqlSelect As String = "SELECT * FROM T_住所録 as j WHERE j.No = @No"
            Dim dAdapter As New SqlDataAdapter(sqlSelect, con)
            dAdapter.SelectCommand.Parameters.AddWithValue("@No", dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value)
            Dim ds As New DataSet
            dAdapter.Fill(ds, "J")
            Dim cBuilder As New SqlCommandBuilder(dAdapter)
            Dim table As DataTable = ds.Tables("J")
            Dim brow As DataRow = table.Rows(0)   '更新する行を選択する
            brow("優先度") = brow("優先度") + 1
            'データセットをデータベースへ転送
            dAdapter.Update(table)
            '切断する
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Drags the whole destination text once the pointer leaves the drag rectangle, but only while
    ''' the left button is held and txt発送先_MouseDown has left strNo non-empty.
    ''' </summary>
    Private Sub txt発送先_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt発送先.MouseMove
        'マウスのボタンが押されているか調べる
        If mouseDownPoint.IsEmpty = False AndAlso e.Button = MouseButtons.Left Then
            'マウスが動いた距離を調べる
            Dim moveRect As New Rectangle( _
                CInt(mouseDownPoint.X - System.Windows.Forms.SystemInformation.DragSize.Width / 2), _
                CInt(mouseDownPoint.Y - SystemInformation.DragSize.Height / 2), _
                SystemInformation.DragSize.Width, _
                SystemInformation.DragSize.Height)
            Dim dde As DragDropEffects
            Dim senderBox As TextBox
            If moveRect.Contains(e.X, e.Y) = False AndAlso strNo <> Nothing Then
                senderBox = CType(sender, TextBox)
                dde = _
                senderBox.DoDragDrop(txt発送先.Text, _
                    (DragDropEffects.All Or DragDropEffects.Link))
                'ドラッグ終了後
                mouseDownPoint = Point.Empty
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Both menu items open their forms modally, so the main form waits until the dialog closes.
    ''' </summary>
    Private Sub インポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles インポートToolStripMenuItem.Click
        frmImport.ShowDialog()
    End Sub

    Private Sub エクスポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles エクスポートToolStripMenuItem.Click
        frmExport.ShowDialog()
    End Sub
End Class
