''' <summary>The mail setting and sending through the local SMTP server.</summary>
Public Class MailTests
    ''' <summary>
    ''' This is the port of the SMTP server the mails go to. It comes from ADDRESSBOOK_SMTP_PORT, or
    ''' is 2525 when that variable is unset.
    ''' </summary>
    Private Shared ReadOnly SmtpPort As String = If(Environment.GetEnvironmentVariable("ADDRESSBOOK_SMTP_PORT"), "2525")
    ''' <summary>
    ''' The folder where the test SMTP server stores what it receives comes from
    ''' ADDRESSBOOK_MAILBOX; Received reads its "new" subfolder.
    ''' </summary>
    Private Shared ReadOnly Mailbox As String = If(Environment.GetEnvironmentVariable("ADDRESSBOOK_MAILBOX"), "")

    ''' <summary>
    ''' The handler is queued first and then the dialog is opened from the menu, because Poll gives
    ''' a modal form only to a handler already in the queue. The handler enters the local server,
    ''' the account, the password, the port and the signature rule, then presses 設定.
    ''' </summary>
    Private Shared Sub SaveSetting(main As frmMain, Optional sign As String = "")
        OnDialog(Sub(f)
                     Dim setting = CType(f, frmMailSetting)
                     setting.txtSMTP.Text = "127.0.0.1"
                     setting.txtアカウント.Text = "office"
                     setting.txtパスワード.Text = "secret"
                     setting.txtポート番号.Text = SmtpPort
                     setting.txtサイン用罫線.Text = sign
                     setting.btn設定.PerformClick()
                 End Sub)
        main.メール設定ToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>The messages the SMTP server received since the test began, as text.</summary>
    Private Shared Function Received(since As Date) As List(Of String)
        ' A missing "new" folder means that no mail has arrived yet, so an empty list is returned.
        Dim folder = Path.Combine(Mailbox, "new")
        If Not Directory.Exists(folder) Then Return New List(Of String)
        ' A file counts when its write time is no earlier than one second before since. For
        ' example, since 10:00:05.700 still accepts a file stamped 10:00:04.800.
        Return Directory.GetFiles(folder).Where(Function(f) IO.File.GetLastWriteTime(f) >= since.AddSeconds(-1)).Select(Function(f) IO.File.ReadAllText(f)).ToList()
    End Function

    <Fact>
    Public Sub TheMailSettingNeedsAccountAndServerAndIsShownAgain()
        Run(Sub()
                Reset()
                Dim main = StartMain()
                ' The first 設定 with every field empty gives the account message. The second, with
                ' only the account filled in, gives the SMTP message. This is the order asserted
                ' below.
                OnDialog(Sub(f)
                             Dim setting = CType(f, frmMailSetting)
                             setting.btn設定.PerformClick()
                             setting.txtアカウント.Text = "office"
                             setting.btn設定.PerformClick()
                             setting.Close()
                         End Sub)
                main.メール設定ToolStripMenuItem.PerformClick()
                Assert.Equal({"アカウントが設定されていません", "SMTPが設定されていません"}, Messages)
                ' A new user has no application data folder yet; run.sh gives the tests one of their own.
                Dim dataFolder = Path.GetDirectoryName(xmlRead.MailSettingFile)
                Assert.StartsWith(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), dataFolder)
                If Directory.Exists(dataFolder) Then Directory.Delete(dataFolder, True)
                ' The signature rule is saved together with the other values, so the reopened
                ' dialog can show all five.
                SaveSetting(main, "――――")
                Dim shown As String() = Nothing
                OnDialog(Sub(f)
                             Dim setting = CType(f, frmMailSetting)
                             shown = {setting.txtSMTP.Text, setting.txtアカウント.Text, setting.txtパスワード.Text, setting.txtポート番号.Text, setting.txtサイン用罫線.Text}
                             setting.Close()
                         End Sub)
                main.メール設定ToolStripMenuItem.PerformClick()
                ' Reopening the dialog must show every saved value, the password included, as read
                ' back from the saved file.
                Assert.Equal({"127.0.0.1", "office", "secret", SmtpPort, "――――"}, shown)
                ' The password is kept in the user's own application data folder, not in the drive's root.
                Assert.True(File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MailSetting.xml")))
                ' Nothing may be written to the "C:" folder that holds the program's drive-root
                ' files.
                Assert.False(File.Exists(Path.Combine(Folder, "C:", "MailSetting.xml")))
            End Sub)
    End Sub

    ''' <summary>A name in a mail header as the program's SmtpClient writes it (every byte quoted).</summary>
    Private Shared Function Encoded(name As String) As String
        ' Every UTF-8 byte is written as =XX in upper-case hex, not just the non-ASCII ones. For
        ' example, "あ" (bytes E3 81 82) becomes =?utf-8?Q?=E3=81=82?=.
        Return "=?utf-8?Q?" & String.Concat(Text.Encoding.UTF8.GetBytes(name).Select(Function(b) "=" & b.ToString("X2"))) & "?="
    End Function

    <Fact>
    Public Sub AMailGoesToTheServerOnceWithTheSendersSignature()
        Run(Sub()
                Reset()
                Dim recipient = AddContact("山田商店", mail:="yamada@example.com")
                Dim sender = AddContact("鈴木事務所", mail:="suzuki@example.com")
                ' 差出人番号 is set only on the sender. The From line and the signature checked below
                ' come from this contact.
                Execute("UPDATE T_住所録 SET 差出人番号 = '1' WHERE No = @p0", sender)
                Dim main = StartMain()
                SaveSetting(main, "--")
                main.tp名簿.SelectedTab = main.tpメール
                ' The recipient's row is found by its No rather than by its position, because the
                ' list order is chosen by the program.
                main.dgv住所一覧.CurrentCell = main.dgv住所一覧.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("No").Value) = recipient).Cells("名称")
                Dim contact = CType(main.dgv住所一覧.DataSource, DataTable).Rows(main.dgv住所一覧.CurrentCell.RowIndex)
                ' The current row's DataRow is wrapped in a DataObject and passed to the drop
                ' handler, which fills the recipient.
                Raise(main, "txtメール宛先_DragDrop", main.txtメール宛先, New DragEventArgs(New DataObject(contact), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move))
                main.txtメール本文.Text = "Hello"
                main.cmbメール送信者.SelectedValue = sender
                Assert.Equal("suzuki@example.com", main.txt送信者メールアドレス.Text)
                ' The expected body is the text, the "--" rule, then the sender's name, 〒 postal
                ' code, address, TEL and Mail lines, then the rule again. The values are
                ' AddContact's fixed 123-4567, 東京都1-1 and 03-1111-2222.
                Assert.Equal("Hello" & vbCrLf & "--" & vbCrLf & "鈴木事務所" & vbCrLf & "〒123-4567" & vbCrLf & "東京都1-1" & vbCrLf & "TEL:03-1111-2222" & vbCrLf & "Mail:suzuki@example.com" & vbCrLf & "--", main.txtメール本文.Text)
                main.txtメール件名.Text = "Greetings"
                Dim start = Date.Now
                main.btnメール送信.PerformClick()
                ' The second click must not send again. It only adds すでに送信が完了しています, and Single
                ' below fails unless exactly one mail arrived.
                main.btnメール送信.PerformClick()
                Assert.Equal({"メール設定完了", "メール送信完了", "すでに送信が完了しています"}, Messages)
                Dim message = Received(start).Single()
                ' The mail is split on LF and any trailing CR is dropped, so files with CRLF and
                ' files with LF compare the same.
                Dim lines = message.Split({vbLf}, StringSplitOptions.None).Select(Function(l) l.TrimEnd(vbCr(0))).ToList()
                Assert.Contains("From: """ & Encoded("鈴木事務所") & """ <suzuki@example.com>", lines)
                ' The encoded To name starts with a space before 山田商店.
                Assert.Contains("To: """ & Encoded(" 山田商店") & """ <yamada@example.com>", lines)
                Assert.Contains("Subject: Greetings", lines)
                ' The headers end at the first empty line. The lines after it are joined and
                ' base64-decoded as UTF-8, then compared with the body box.
                Dim body = String.Join("", lines.Skip(lines.IndexOf("") + 1))
                Assert.Equal(main.txtメール本文.Text, Text.Encoding.UTF8.GetString(Convert.FromBase64String(body)))
            End Sub)
    End Sub

    <Fact>
    Public Sub SendingIsRefusedWithoutSettingSubjectOrBodyAndTheBodyIsKeptAsAPhrase()
        Run(Sub()
                Reset()
                Dim recipient = AddContact("山田商店", mail:="yamada@example.com")
                Dim main = StartMain()
                main.tp名簿.SelectedTab = main.tpメール
                main.dgv住所一覧.CurrentCell = main.dgv住所一覧(2, 0)
                Raise(main, "txtメール宛先_DragDrop", main.txtメール宛先, New DragEventArgs(New DataObject(CType(main.dgv住所一覧.DataSource, DataTable).Rows(0)), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move))
                main.txt送信者メールアドレス.Text = "suzuki@example.com"
                ' Sending is tried three times: with no mail setting, then with an empty subject,
                ' then with no body. Each refusal adds one message in the asserted order.
                main.btnメール送信.PerformClick()
                SaveSetting(main)
                main.btnメール送信.PerformClick()
                main.txtメール件名.Text = "Greetings"
                main.btnメール送信.PerformClick()
                main.txtメール本文.Text = "いつもの挨拶"
                ' Registering the body as a memo must insert one T_住所録定型文 row under the
                ' recipient's No with the category メール.
                main.btnメールメモ登録.PerformClick()
                Assert.Equal({"メールの設定がありません" & vbCrLf & "メール設定を行ってください", "メール設定完了", "件名がありません", "メール本文がありません", "メモを追加しました"}, Messages)
                Dim phrase = Query("SELECT No, 分類, 定型文 FROM T_住所録定型文").Rows(0)
                Assert.Equal({CStr(recipient), "メール", "いつもの挨拶"}, {CStr(phrase(0)), CStr(phrase(1)), CStr(phrase(2))})
                ' txt発送先 takes the "No: name" form, with the recipient's No first.
                main.txt発送先.Text = recipient & ": 山田商店"
                Dim category As String = Nothing
                OnDialog(Sub(f)
                             Dim phrases = CType(f, frmTeikeibun)
                             category = phrases.cmb分類.Text
                             ' Quoting row 0 adds the phrase to a body that already holds it, so
                             ' the body then contains the phrase twice.
                             phrases.dgv定型文.CurrentCell = phrases.dgv定型文("引用", 0)
                             Raise(phrases, "dgv定型文_CellClick", phrases.dgv定型文, New DataGridViewCellEventArgs(phrases.引用.Index, 0))
                         End Sub)
                main.btnメールメモ引用.PerformClick()
                Assert.Equal("メール", category)
                Assert.Equal("いつもの挨拶いつもの挨拶", main.txtメール本文.Text)
                ' A setting file that can't be read is closed again, so it can be read or saved later.
                IO.File.WriteAllText(xmlRead.MailSettingFile, "broken")
                Dim contact = CType(main.dgv住所一覧.DataSource, DataTable).Rows(0)
                Assert.ThrowsAny(Of Exception)(Sub() Raise(main, "cmbメール送信者_DragDrop", main.cmbメール送信者, New DragEventArgs(New DataObject(contact), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move)))
                Using New FileStream(xmlRead.MailSettingFile, FileMode.Open)
                End Using
            End Sub)
    End Sub
End Class
