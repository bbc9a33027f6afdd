' Handles the main form's sender selection, clear, search-box and menu events. Choosing a sender
' looks up that row in T_住所録 in the RDB database, whose server name comes from C:\DBSetting.xml
' through xmlRead. It puts the row's mail address into the sender field and, if the mail-setting
' XML exists and holds a signature, appends a signature block to the mail body. The registration
' menu opens frmRegistration unless C:\RegistrationSetting.xml already holds a code equal to
' str認証コード. The printer menu makes the printer picked in a print dialog the Windows default.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml.Serialization

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The row is found by the combo box's SelectedValue, so the No column is matched against
    ''' whatever the combo box uses as its value.
    ''' </summary>
    Private Sub cmbメール送信者_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbメール送信者.SelectedIndexChanged
        Dim cb As SqlCommandBuilder
        Dim cn As New SqlConnection()
        ' xmlRead.XmlReader is called before XMLDirectory and MailSettingFile are read on the next
        ' lines and inside the row branch.
        xmlRead.XmlReader("C:\DBSetting.xml")
        cn.ConnectionString = "Data Source=" & xmlRead.XMLDirectory & ";Initial Catalog=RDB;Integrated Security=true"
        Dim da As SqlDataAdapter
        Dim dr As DataRow
        Dim ds As DataSet
        Dim dt As DataTable
        Dim strSQL As String
        strSQL = "SELECT * FROM T_住所録 as j WHERE j.No = @No"
        da = New SqlDataAdapter(strSQL, cn)
        da.SelectCommand.Parameters.AddWithValue("@No", cmbメール送信者.SelectedValue)
        ds = New DataSet()
        da.Fill(ds, "J")
        cb = New SqlCommandBuilder(da)
        dt = ds.Tables("J")
        ' If no row matches, the address and body stay unchanged, but the status below is still
        ' reset; if several match, only the first is used.
        If dt.Rows.Count <> 0 Then
            dr = dt.Rows(0)
            txt送信者メールアドレス.Text = dr("メール")
            Dim str_読込場所 As String = xmlRead.MailSettingFile
            If System.IO.File.Exists(Path.GetFullPath(str_読込場所)) Then
                Dim MailSettingClassInstance As MailSettingClass
                Dim serializer As New XmlSerializer(GetType(MailSettingClass))
                Using fs As New FileStream(str_読込場所, FileMode.Open)
                    MailSettingClassInstance = CType(serializer.Deserialize(fs), MailSettingClass)
                End Using
                Dim str郵便, strメール, str電話 As String
                Dim str名称 As String = ""
                If dr("名称") <> "" Then
                    str名称 &= dr("名称")
                End If
                If dr("担当者") <> "" Then
                    str名称 &= "　" & dr("担当者")
                End If
                str郵便 = ""
                If dr("郵便") <> "" Then
                    str郵便 &= "〒" & dr("郵便") & vbCrLf
                End If
                str電話 = ""
                ' The phone line joins its parts with spaces. TEL "1" and 携帯 "2" give "TEL:1
                ' 携帯:2"; with only FAX "3" it is " FAX:3", with a leading space.
                If dr("電話番号") <> "" Then
                    str電話 &= "TEL:" & dr("電話番号")
                End If
                If dr("FAX番号") <> "" Then
                    str電話 &= " FAX:" & dr("FAX番号")
                End If
                If dr("携帯番号") <> "" Then
                    str電話 &= " 携帯:" & dr("携帯番号")
                End If
                strメール = ""
                If dr("メール") <> "" Then
                    strメール = vbCrLf & "Mail:" & dr("メール")
                End If
                If MailSettingClassInstance.strSign <> "" Then
                    ' The block is appended, not replaced, so each sender change adds another
                    ' block. strSign is placed both above and below the contact lines, and 住所１ and
                    ' 住所２ are joined with no separator.
                    txtメール本文.Text = txtメール本文.Text & vbCrLf & MailSettingClassInstance.strSign & vbCrLf & str名称 & vbCrLf & str郵便 & dr("住所１") & dr("住所２") & vbCrLf & str電話 & strメール & vbCrLf & MailSettingClassInstance.strSign
                End If
            End If
        End If
        cn.Close()
        ' The status resets to 未送信 after every selection change, whether or not a row was found.
        txt送信状態.Text = "未送信"
    End Sub

    Private Sub btnクリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnクリア.Click
        データクリア()
    End Sub

    Private Sub txt検索文字_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt検索文字.KeyDown
        ' Enter only moves focus to btn検索; it does not start the search.
        If e.KeyCode = Keys.Enter Then
            'Enterキーが押されたときの処理 
            btn検索.Focus()
        End If
    End Sub

    Private Sub 認証コード設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 認証コード設定ToolStripMenuItem.Click
        Dim str_読込場所 As String = "C:\RegistrationSetting.xml"
        If System.IO.File.Exists(Path.GetFullPath(str_読込場所)) Then
            Dim RegistrationClassInstance As RegistrationClass
            Dim serializer As New XmlSerializer(GetType(RegistrationClass))
            Dim fs As New FileStream(str_読込場所, FileMode.Open)
            RegistrationClassInstance = CType(serializer.Deserialize(fs), RegistrationClass)
            fs.Close()

            ' The dialog is skipped only when the stored code equals str認証コード; a missing file or a
            ' different code opens it.
            If str認証コード = RegistrationClassInstance.strRegistrationCode Then
                MsgBox("すでに認証が完了しています")
            Else
                frmRegistration.ShowDialog()
            End If
        Else
            frmRegistration.ShowDialog()
        End If
        
    End Sub

    Private Sub chk無効_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk無効.CheckedChanged
        ' The button text changes only while Mflg is True: unchecked shows 復活 and checked shows
        ' 削除.
        If Mflg And chk無効.Checked = False Then
            btn更新.Text = "復活"
        ElseIf Mflg And chk無効.Checked Then
            btn更新.Text = "削除"
        End If
    End Sub

    Private Sub プリンタ設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プリンタ設定ToolStripMenuItem.Click
        'Printerの設定ダイアログのインスタンスを作成
        Dim pd As New PrintDialog()
        ' A fresh PrinterSettings allows pages 1 to 32767 and starts with all pages selected.
        pd.PrinterSettings = New Printing.PrinterSettings()
        pd.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
        pd.PrinterSettings.MaximumPage = 32767
        pd.PrinterSettings.MinimumPage = 1
        pd.PrinterSettings.FromPage = 1
        pd.PrinterSettings.ToPage = 32767
        '印刷をファイルに出力
        pd.PrintToFile = False
        'ページ指定を可
        pd.AllowSelection = True
        '最大最小を超える範囲の場合、全てのページを選択可の資格を追加
        pd.AllowSomePages = True
        pd.PrinterSettings.Copies = 0
        'ヘルプボタン追加
        pd.ShowHelp = True

        'デフォルトのプリンタに設定する処理を追加
        If pd.ShowDialog = DialogResult.OK Then
            '指定のプリンターをデフォルトに設定する処理を追加する。
            ' WScript.Network is created from its ProgID and called late-bound. SetDefaultPrinter
            ' changes the Windows default printer to the chosen name, not just this dialog's
            ' settings.
            Dim objWshSh = CreateObject("WScript.Network")
            Dim WshSh As Type = objWshSh.GetType()
            ' SetDefaultPrinter is reached through reflection because the object is created
            ' late-bound from its ProgID.
            WshSh.InvokeMember("SetDefaultPrinter", Reflection.BindingFlags.InvokeMethod, Nothing, objWshSh, New Object() {pd.PrinterSettings.PrinterName})
            MessageBox.Show("プリンタを設定しました。")
        End If

    End Sub
End Class
