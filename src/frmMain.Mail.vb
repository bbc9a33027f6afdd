' Runs the mail and memo parts of the main form: it composes and sends one mail over SMTP, fills
' the recipient and sender fields by dragging address-book rows from dgv住所一覧, and saves mail or
' print memos as rows of T_住所録定型文. Each drop handler reads No and 名称 from the grid's current row,
' finds that row in T_住所録 with a parameterised SELECT, adds one to its 優先度 and writes it back
' through a SqlCommandBuilder. Mail settings are deserialized from the XML file at
' xmlRead.MailSettingFile, both when sending and when a sender is dropped so that a signature can
' be added. txt送信状態 links the handlers: drops set it to "未送信", a successful send sets "送信完了", and
' sending is refused while it holds that value. Every database handler calls xmlRead.XmlReader
' before it builds a connection string from XMLDirectory.
Imports System.IO
Imports System.Xml
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'ドラッグドロップ用マウスポイント位置

#Region "メール関連"

    ''' <summary>
    ''' Nothing is sent unless the settings file exists and the recipient address, sender address,
    ''' subject and body are all non-empty; the two display-name fields may be empty.
    ''' </summary>
    Private Sub btnメール送信_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnメール送信.Click

        Dim myMail As xmlRead.MailSettingClass

        ' This guard blocks a second send of the same mail until a new drop resets the status
        ' text.
        If txt送信状態.Text = "送信完了" Then
            MsgBox("すでに送信が完了しています")
            Exit Sub
        End If


        ' File.Exists tests the full path while FileStream opens the path as given; both resolve a
        ' relative path against the current directory, so they name the same file.
        If File.Exists(Path.GetFullPath(xmlRead.MailSettingFile)) Then
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(xmlRead.MailSettingClass))
            Using iReader As New System.IO.FileStream(xmlRead.MailSettingFile, System.IO.FileMode.Open)
                myMail = serializer.Deserialize(iReader)
            End Using
        Else
            MsgBox("メールの設定がありません" & vbCrLf & "メール設定を行ってください")
            Exit Sub
        End If

        If txt宛先メールアドレス.Text = "" Then
            MsgBox("宛先メールアドレスがありません")
            Exit Sub
        End If
        If txt送信者メールアドレス.Text = "" Then
            MsgBox("送信者メールアドレスがありません")
            Exit Sub
        End If

        If txtメール件名.Text = "" Then
            MsgBox("件名がありません")
            Exit Sub
        End If

        If txtメール本文.Text = "" Then
            MsgBox("メール本文がありません")
            Exit Sub
        End If

        Dim mail As New System.Net.Mail.MailMessage

        '差出人・宛先・件名・本文の設定
        '差出人
        mail.From = New System.Net.Mail.MailAddress(txt送信者メールアドレス.Text, _
                                                    cmbメール送信者.Text)
        ' The mail has only this one recipient, and txtメール宛先 supplies its display name.
        mail.To.Add(New System.Net.Mail.MailAddress(txt宛先メールアドレス.Text, txtメール宛先.Text))

        '件名
        mail.Subject = txtメール件名.Text

        '本文
        mail.Body = txtメール本文.Text

        Dim smtp As New System.Net.Mail.SmtpClient()

        'SMTPサーバーの設定
        smtp.Host = myMail.strSMTP
        ' An empty port leaves SmtpClient's default in place; a non-numeric value makes CInt
        ' throw, and this happens outside the Try below.
        If myMail.strPort <> "" Then
            smtp.Port = CInt(myMail.strPort)
        End If
        ' Timeout is in milliseconds, so a send may take up to 50 seconds before it fails.
        smtp.Timeout = 50000

        'SMTP認証の設定
        smtp.Credentials = New System.Net.CredentialCache()
        ' This assignment replaces the CredentialCache set on the line above, so the account and
        ' password from the settings file are what the server receives.
        smtp.Credentials = New System.Net.NetworkCredential(myMail.strAccount, myMail.strPassWord)

        ' Any exception from Send lands in the Catch and leaves txt送信状態 unchanged so the user can
        ' retry; the message is disposed on both paths.
        Try
            'メール送信
            smtp.Send(mail)
            txt送信状態.Text = "送信完了"
            MsgBox("メール送信完了")
        Catch ex As Exception
            MsgBox("メール送信に失敗しました" + vbCrLf + vbCrLf + _
                    "メール設定が正しいかどうか確認してください" + vbCrLf + _
                    "ウイルスチェックソフトが問題の場合もあります")
        Finally
            mail.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' DataRow or String data is accepted with the Move effect and anything else is refused; the
    ''' DragDrop handler acts only on DataRow data.
    ''' </summary>
    Private Sub txtメール宛先_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtメール宛先.DragEnter
        '通常のドラッグエンター処理
        'MainフォームからのDataRow形式のドラッグか？
        If e.Data.GetDataPresent(GetType(DataRow)) = True Or e.Data.GetDataPresent(GetType(String)) = True Then
            '移動可能な形式
            e.Effect = DragDropEffects.Move

        Else
            '対応外なので、拒否とする
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' The dropped data itself is not read: No and 名称 come from the grid's current row, so the row
    ''' being dragged must also be the current one in dgv住所一覧.
    ''' </summary>
    Private Sub txtメール宛先_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtメール宛先.DragDrop
        Dim dr As DataRow
        Dim ds As DataSet
        Dim dsci As DataTable
        'コネクションオブジェクトの設定
        Dim cn As New SqlClient.SqlConnection
        Dim da As SqlClient.SqlDataAdapter
        Dim cb As SqlClient.SqlCommandBuilder
        Dim sql As String

        If e.Data.GetDataPresent(GetType(DataRow)) = True Then
            Dim strNo As String = CStr(Me.dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value() & ": " & _
                         Me.dgv住所一覧.Item("名称", dgv住所一覧.CurrentCell.RowIndex).Value())
            ' Keeps the text after the first colon. For "12: 山田", IndexOf gives 2 and Substring(3,
            ' 6 - 2 - 1) returns " 山田", leading space included.
            txtメール宛先.Text = strNo.Substring(strNo.IndexOf(":") + 1, strNo.Length - strNo.IndexOf(":") - 1)

            ' XMLDirectory is read right after this call, so whatever the call leaves there
            ' becomes the Data Source of the connection.
            xmlRead.XmlReader("C:\DBSetting.xml")
            cn.ConnectionString = "Data Source=" & XMLDirectory & _
                                ";Initial Catalog=RDB;Integrated Security=true"
            sql = "SELECT * FROM T_住所録 as j WHERE j.No = @No"
            da = New SqlClient.SqlDataAdapter(sql, cn)
            da.SelectCommand.Parameters.AddWithValue("@No", Me.dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value())

            ds = New DataSet
            da.Fill(ds, "J")
            'Update処理
            cb = New SqlClient.SqlCommandBuilder(da)
            dsci = ds.Tables("J")
            ' Rows(0) needs the SELECT to have found the row; an empty result throws here before
            ' anything is written.
            dr = dsci.Rows(0)
            ' Each drop raises 優先度 by one, so 3 becomes 4, and Update writes the new value back.
            dr.Item("優先度") = dr.Item("優先度") + 1
            da.Update(dsci)

            txt宛先メールアドレス.Text = CStr(dr.Item("メール"))
            txtメールNo.Text = CStr(Me.dgv住所一覧.Item("No", _
            dgv住所一覧.CurrentCell.RowIndex).Value())
            ' Fill and Update open and close the connection themselves when it starts closed, so
            ' it is already closed at this point.
            cn.Close()

            ' A newly chosen recipient makes sending possible again after an earlier 送信完了.
            txt送信状態.Text = "未送信"

        End If

    End Sub

    ''' <summary>
    ''' Starts dragging the recipient text once the left button, pressed at mouseDownPoint, has left
    ''' the system drag rectangle centred on that point.
    ''' </summary>
    Private Sub txtメール宛先_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtメール宛先.MouseMove
        'ドラッグする
        If Not Me.mouseDownPoint.IsEmpty AndAlso e.Button = MouseButtons.Left Then
            'マウスボタンが押されたか調べる
            'necessary to verify if the mouse has moved a sufficient distance to start the drag
            Dim dragRect As Rectangle = New Rectangle(Me.mouseDownPoint.X _
            - (SystemInformation.DragSize.Width / 2), _
            Me.mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2), _
            SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)

            ' With a 4×4 DragSize and a press at (100,50), the rectangle covers x 98–101 and y
            ' 48–51, so a move to (102,50) starts the drag.
            If (Not dragRect.Contains(e.X, e.Y)) Then
                ' VB treats Nothing as "" when comparing strings, so the drag is blocked when
                ' strNo is either Nothing or empty.
                If strNo <> Nothing Then
                    Dim DropEffect = CType(sender, TextBox).DoDragDrop(txtメール宛先.Text, _
                    DragDropEffects.All Or DragDropEffects.Link)
                    ' Clearing the point stops later moves from starting another drag until
                    ' mouseDownPoint is set again.
                    Me.mouseDownPoint = Point.Empty
                End If
            End If
        End If
    End Sub
#End Region

    Private Sub メール設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メール設定ToolStripMenuItem.Click
        frmMailSetting.ShowDialog()
    End Sub

    Private Sub バージョン情報ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem1.Click
        frmAbout.ShowDialog()
    End Sub

#Region "メモ登録"
    ''' <summary>
    ''' Sets the category text on frmTeikeibun's default instance before showing it modally, so the
    ''' dialog opens with 単票 in that combo.
    ''' </summary>
    Private Sub btnメモ引用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnメモ引用.Click
        frmTeikeibun.cmb分類.Text = "単票"
        frmTeikeibun.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the print memo as a new 単票 row keyed to the number in front of the colon in txt発送先.
    ''' </summary>
    Private Sub btnメモ登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnメモ登録.Click
        If txt印刷用メモ.Text = "" Then
            MsgBox("登録するメモが記載されていません")
            Exit Sub
        End If
        If txt発送先.Text = "" Then
            MsgBox("登録する宛先が不明です")
            Exit Sub
        End If
        Dim cb As SqlClient.SqlCommandBuilder
        Dim dr As DataRow

        'コネクションオブジェクトの設定
        Dim cn As New SqlClient.SqlConnection
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim dsci As DataTable
        Dim sql As String

        xmlRead.XmlReader("C:\DBSetting.xml")
        cn.ConnectionString = "Data Source=" & XMLDirectory & _
                            ";Initial Catalog=RDB;Integrated Security=true"

        ' The whole table is loaded so that the adapter and builder know its columns; only the
        ' added row is sent back, as an INSERT.
        sql = "SELECT * FROM T_住所録定型文"
        da = New SqlClient.SqlDataAdapter(sql, cn)

        ds = New DataSet
        da.Fill(ds, "J")

        cb = New SqlClient.SqlCommandBuilder(da)
        dsci = ds.Tables("J")
        dr = dsci.NewRow
        ' txt発送先 must begin with "No:". For "12: 山田", Substring(0, 2) gives "12" and No becomes
        ' 12; with no colon IndexOf returns -1 and Substring throws.
        dr.Item("No") = CInt(txt発送先.Text.Substring(0, txt発送先.Text.IndexOf(":")))
        dr.Item("分類") = "単票"
        dr.Item("定型文") = txt印刷用メモ.Text

        dsci.Rows.Add(dr)

        da.Update(dsci)

        cn.Close()
        MsgBox("メモを追加しました")

    End Sub

    ''' <summary>
    ''' Same as the print memo dialog, but it opens with the メール category.
    ''' </summary>
    Private Sub btnメールメモ引用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnメールメモ引用.Click
        frmTeikeibun.cmb分類.Text = "メール"
        frmTeikeibun.ShowDialog()

    End Sub

    ''' <summary>
    ''' Saves the mail body as a メール row; txtメールNo is filled only by a recipient drop, so a
    ''' recipient must have been dropped first.
    ''' </summary>
    Private Sub btnメールメモ登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnメールメモ登録.Click
        If txtメール本文.Text = "" Then
            MsgBox("登録するメール本文が記載されていません")
            Exit Sub
        End If
        If txtメールNo.Text = "" Then
            MsgBox("登録する宛先が不明です")
            Exit Sub
        End If
        Dim cb As SqlClient.SqlCommandBuilder
        Dim dr As DataRow

        'コネクションオブジェクトの設定
        Dim cn As New SqlClient.SqlConnection
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim dsci As DataTable
        Dim sql As String

        xmlRead.XmlReader("C:\DBSetting.xml")
        cn.ConnectionString = "Data Source=" & XMLDirectory & _
                            ";Initial Catalog=RDB;Integrated Security=true"

        sql = "SELECT * FROM T_住所録定型文"
        da = New SqlClient.SqlDataAdapter(sql, cn)

        ds = New DataSet
        da.Fill(ds, "J")

        cb = New SqlClient.SqlCommandBuilder(da)
        dsci = ds.Tables("J")
        dr = dsci.NewRow
        ' CInt throws if txtメールNo holds anything other than a number.
        dr.Item("No") = CInt(txtメールNo.Text)
        dr.Item("分類") = "メール"
        dr.Item("定型文") = txtメール本文.Text

        dsci.Rows.Add(dr)

        da.Update(dsci)

        cn.Close()
        MsgBox("メモを追加しました")
    End Sub
#End Region

#Region "定型文"
    ''' <summary>
    ''' Opens the dialog without setting a category, so its combo keeps whatever text it already
    ''' holds.
    ''' </summary>
    Private Sub 定型文編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 定型文編集ToolStripMenuItem.Click
        frmTeikeibun.ShowDialog()

    End Sub

#End Region

#Region "差出人コンボボックスドラッグドロップ"
    ''' <summary>
    ''' Unlike the other drops, this keeps the full "No: 名称" text, such as "12: 山田", and only raises
    ''' 優先度; no address or mail field changes.
    ''' </summary>
    Private Sub cmb差出人_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmb差出人.DragDrop
        Dim dr As DataRow
        Dim ds As DataSet
        Dim dsci As DataTable
        'コネクションオブジェクトの設定
        Dim cn As New SqlClient.SqlConnection
        Dim da As SqlClient.SqlDataAdapter
        Dim cb As SqlClient.SqlCommandBuilder
        Dim sql As String

        If e.Data.GetDataPresent(GetType(DataRow)) = True Then
            cmb差出人.Text = CStr(Me.dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value() & ": " & _
                         Me.dgv住所一覧.Item("名称", dgv住所一覧.CurrentCell.RowIndex).Value())


            xmlRead.XmlReader("C:\DBSetting.xml")
            cn.ConnectionString = "Data Source=" & XMLDirectory & _
                                ";Initial Catalog=RDB;Integrated Security=true"
            sql = "SELECT * FROM T_住所録 as j WHERE j.No = @No"
            da = New SqlClient.SqlDataAdapter(sql, cn)
            da.SelectCommand.Parameters.AddWithValue("@No", Me.dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value())

            ds = New DataSet
            da.Fill(ds, "J")
            'Update処理
            cb = New SqlClient.SqlCommandBuilder(da)
            dsci = ds.Tables("J")
            dr = dsci.Rows(0)
            dr.Item("優先度") = dr.Item("優先度") + 1
            da.Update(dsci)

            cn.Close()

        End If
    End Sub

    Private Sub cmb差出人_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmb差出人.DragEnter
        '通常のドラッグエンター処理
        'MainフォームからのDataRow形式のドラッグか？
        If e.Data.GetDataPresent(GetType(DataRow)) = True Or e.Data.GetDataPresent(GetType(String)) = True Then
            '移動可能な形式
            e.Effect = DragDropEffects.Move

        Else
            '対応外なので、拒否とする
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Uses the same drag-start test as the recipient box, dragging cmb差出人's text.
    ''' </summary>
    Private Sub cmb差出人_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmb差出人.MouseMove
        'ドラッグする
        If Not Me.mouseDownPoint.IsEmpty AndAlso e.Button = MouseButtons.Left Then
            Dim dragRect As Rectangle = New Rectangle(Me.mouseDownPoint.X _
            - (SystemInformation.DragSize.Width / 2), _
            Me.mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2), _
            SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)
            If (Not dragRect.Contains(e.X, e.Y)) Then
                If strNo <> Nothing Then
                    Dim DropEffect = CType(sender, ComboBox).DoDragDrop(cmb差出人.Text, _
                    DragDropEffects.All Or DragDropEffects.Link)
                    Me.mouseDownPoint = Point.Empty
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each time the tab selection changes, both combos are rebuilt, 差出人 first and then 送信者.
    ''' </summary>
    Private Sub tp名簿_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tp名簿.SelectedIndexChanged

        差出人コンボ設定()
        送信者コンボ設定()

    End Sub

    Private Sub cmb差出人_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb差出人.SelectedIndexChanged
        btnプレビュー.Focus()
    End Sub

#End Region
#Region "送信者コンボドラッグドロップ"
    ''' <summary>
    ''' Fills the sender name and address from the current grid row and raises 優先度 as the recipient
    ''' drop does; when a settings file exists, a signature block may also be appended to the body.
    ''' </summary>
    Private Sub cmbメール送信者_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmbメール送信者.DragDrop
        Dim dr As DataRow
        Dim ds As DataSet
        Dim dsci As DataTable
        'コネクションオブジェクトの設定
        Dim cn As New SqlClient.SqlConnection
        Dim da As SqlClient.SqlDataAdapter
        Dim cb As SqlClient.SqlCommandBuilder
        Dim sql As String

        If e.Data.GetDataPresent(GetType(DataRow)) = True Then
            Dim strNo As String = CStr(Me.dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value() & ": " & _
                        Me.dgv住所一覧.Item("名称", dgv住所一覧.CurrentCell.RowIndex).Value())
            cmbメール送信者.Text = strNo.Substring(strNo.IndexOf(":") + 1, strNo.Length - strNo.IndexOf(":") - 1)

            xmlRead.XmlReader("C:\DBSetting.xml")
            cn.ConnectionString = "Data Source=" & XMLDirectory & _
                                ";Initial Catalog=RDB;Integrated Security=true"
            sql = "SELECT * FROM T_住所録 as j WHERE j.No = @No"
            da = New SqlClient.SqlDataAdapter(sql, cn)
            da.SelectCommand.Parameters.AddWithValue("@No", Me.dgv住所一覧.Item("No", dgv住所一覧.CurrentCell.RowIndex).Value())

            ds = New DataSet
            da.Fill(ds, "J")
            'Update処理
            cb = New SqlClient.SqlCommandBuilder(da)
            dsci = ds.Tables("J")
            dr = dsci.Rows(0)
            dr.Item("優先度") = dr.Item("優先度") + 1
            da.Update(dsci)

            ' The address comes from the same row that was just updated.
            txt送信者メールアドレス.Text = CStr(dr.Item("メール"))

            Dim myMail As xmlRead.MailSettingClass

            ' Without a settings file no signature is added, but the drop still completes.
            If File.Exists(Path.GetFullPath(xmlRead.MailSettingFile)) Then
                Dim serializer As New System.Xml.Serialization.XmlSerializer( _
                        GetType(xmlRead.MailSettingClass))
                Using iReader As New System.IO.FileStream( _
                        xmlRead.MailSettingFile, System.IO.FileMode.Open)
                    myMail = serializer.Deserialize(iReader)
                End Using

                Dim strAdd3 As String
                Dim strAdd4 As String
                Dim strAdd5 As String
                Dim strAdd2 As String = ""

                If dr.Item("名称") <> "" Then
                    strAdd2 = strAdd2 & dr.Item("名称")
                End If
                If dr.Item("担当者") <> "" Then
                    strAdd2 = strAdd2 & "　" & dr.Item("担当者")
                End If

                '郵便
                strAdd3 = ""
                ' The postcode line carries its own line break, so the address starts on the next
                ' line; an empty postcode adds nothing.
                If dr.Item("郵便") <> "" Then
                    strAdd3 = strAdd3 & "〒" & dr.Item("郵便") & vbCrLf
                End If

                strAdd4 = ""
                ' Phone numbers share one line, each labelled and joined by a space; with no TEL
                ' the line begins with a space before FAX.
                If dr.Item("電話番号") <> "" Then
                    strAdd4 = strAdd4 & "TEL:" & dr.Item("電話番号")
                End If
                If dr.Item("FAX番号") <> "" Then
                    strAdd4 = strAdd4 & " FAX:" & dr.Item("FAX番号")
                End If
                If dr.Item("携帯番号") <> "" Then
                    strAdd4 = strAdd4 & " 携帯:" & dr.Item("携帯番号")
                End If

                strAdd5 = ""
                If dr.Item("メール") <> "" Then
                    ' strAdd5 starts with a line break so that the Mail line sits under the phone
                    ' line.
                    strAdd5 = vbCrLf & "Mail:" & dr.Item("メール")
                End If

                ' Runs only when strSign is non-empty. The block is framed by strSign above and
                ' below: name line, postcode line, 住所１ joined directly to 住所２, phone line, mail
                ' line. Each drop appends another block after the existing body.
                If myMail.strSign <> "" Then
                    txtメール本文.Text = txtメール本文.Text & vbCrLf & myMail.strSign & _
                    vbCrLf & _
                    strAdd2 & vbCrLf & _
                    strAdd3 & _
                    dr.Item("住所１") & dr.Item("住所２") & vbCrLf & _
                    strAdd4 & _
                    strAdd5 & vbCrLf & _
                    myMail.strSign
                End If
            End If

            cn.Close()

            txt送信状態.Text = "未送信"


        End If
    End Sub

    Private Sub cmbメール送信者_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmbメール送信者.DragEnter
        '通常のドラッグエンター処理
        'MainフォームからのDataRow形式のドラッグか？
        If e.Data.GetDataPresent(GetType(DataRow)) = True Or e.Data.GetDataPresent(GetType(String)) = True Then
            '移動可能な形式
            e.Effect = DragDropEffects.Move

        Else
            '対応外なので、拒否とする
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Uses the same drag-start test as the recipient box, dragging cmbメール送信者's text.
    ''' </summary>
    Private Sub cmbメール送信者_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbメール送信者.MouseMove
        'ドラッグする
        If Not Me.mouseDownPoint.IsEmpty AndAlso e.Button = MouseButtons.Left Then
            Dim dragRect As Rectangle = New Rectangle(Me.mouseDownPoint.X _
            - (SystemInformation.DragSize.Width / 2), _
            Me.mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2), _
            SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)
            If (Not dragRect.Contains(e.X, e.Y)) Then
                If strNo <> Nothing Then
                    Dim DropEffect = CType(sender, ComboBox).DoDragDrop(cmbメール送信者.Text, _
                    DragDropEffects.All Or DragDropEffects.Link)
                    Me.mouseDownPoint = Point.Empty
                End If
            End If
        End If
    End Sub
#End Region


End Class
