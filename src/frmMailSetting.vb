Imports System.Xml.Serialization
Imports System.IO

Public Class frmMailSetting

    ''' <summary>
    ''' Disposing here means this instance cannot be shown again once it has been closed.
    ''' </summary>
    Private Sub frmMailSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btn設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn設定.Click
        ' Only the account and SMTP server are required; password, port and signature may be left
        ' empty and are saved exactly as typed.
        If txtアカウント.Text = "" Then
            MsgBox("アカウントが設定されていません")
            Exit Sub
        End If
        If txtSMTP.Text = "" Then
            MsgBox("SMTPが設定されていません")
            Exit Sub
        End If

        ' This is the same path the Load handler reads, so values saved here appear the next time
        ' the form loads.
        Dim SettingFileName As String = xmlRead.MailSettingFile

        'シリアライズするオブジェクト
        Dim f As New xmlRead.MailSettingClass
        f.strSMTP = Me.txtSMTP.Text
        f.strAccount = Me.txtアカウント.Text
        f.strPassWord = Me.txtパスワード.Text
        f.strPort = Me.txtポート番号.Text
        f.strSign = Me.txtサイン用罫線.Text

        'シリアライザを作成します
		Dim serializer As New XmlSerializer(GetType(xmlRead.MailSettingClass))
		' The folder is created first because FileStream cannot create a missing directory.
		Directory.CreateDirectory(Path.GetDirectoryName(SettingFileName))
        '書き込むファイルが既に存在している場合は、FileModeに
        'FileMode.Createを指定する
		File.Delete(SettingFileName)
		' The delete above matters because the file is marked hidden below, and FileMode.Create on
		' an existing hidden file throws.
		Dim fls As New FileStream(SettingFileName, FileMode.Create)

        'シリアル化し、XMLファイルに保存する
		serializer.Serialize(fls, f)
        '閉じる
		fls.Close()
		' Hidden is added to the file's current attributes rather than replacing them.
		File.SetAttributes(SettingFileName, FileAttributes.Hidden Or File.GetAttributes(SettingFileName))

		MsgBox("メール設定完了")
		Me.Close()
    End Sub

    Private Sub frmMailSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'XMLファイル名
		Dim SettingFileName As String = xmlRead.MailSettingFile

		' If there is no file yet, the text boxes keep their designer values.
		If File.Exists(Path.GetFullPath(SettingFileName)) Then
			'存在する場合

			Dim f As xmlRead.MailSettingClass

			'XmlSerializerオブジェクトを作成
			'オブジェクトの型を指定する
			Dim serializer As New XmlSerializer(GetType(xmlRead.MailSettingClass))
			'読み込むファイルを開く
			Using fs As New FileStream(SettingFileName, FileMode.Open)
				'XMLファイルから読み込み、逆シリアル化する
				f = DirectCast(serializer.Deserialize(fs), xmlRead.MailSettingClass)
			End Using
			' Each field goes back into the text box it was saved from.
			Me.txtSMTP.Text = f.strSMTP
			Me.txtアカウント.Text = f.strAccount
			Me.txtパスワード.Text = f.strPassWord
			Me.txtポート番号.Text = f.strPort
			Me.txtサイン用罫線.Text = f.strSign
		End If
    End Sub

End Class
