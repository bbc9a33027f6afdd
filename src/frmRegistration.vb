' Dialog that shows the saved registration code, or a fixed default when
' C:\RegistrationSetting.xml is absent, and checks the entered text against str認証コード. A match is
' serialized to that file as a RegistrationClass, and the file is then marked hidden. frmMain
' reads the same file to decide whether to show this dialog again.
Imports System.IO
Imports System.Xml.Serialization

Public Class frmRegistration

    Private Sub frmRegistration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim str_読込場所 As String = "C:\RegistrationSetting.xml"
        If System.IO.File.Exists(Path.GetFullPath(str_読込場所)) Then
            Dim RegistrationClassInstance As RegistrationClass
            Dim serializer As New XmlSerializer(GetType(RegistrationClass))
            Dim fs As New FileStream(str_読込場所, FileMode.Open)
            RegistrationClassInstance = CType(serializer.Deserialize(fs), RegistrationClass)

            txt認証コード.Text = RegistrationClassInstance.strRegistrationCode
            fs.Close()
        Else
            txt認証コード.Text = "ANGEL86596473"
        End If
    End Sub

    Private Sub frmRegistration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means the next use of the default instance frmRegistration gets a new
        ' form, so Load reads the file again.
        Me.Dispose()
    End Sub

    Private Sub btn確認_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn確認.Click
        Dim str_書込場所 As String = "C:\RegistrationSetting.xml"

        Dim RegistrationClass = New RegistrationClass()
        Try
            If txt認証コード.Text = str認証コード Then
                RegistrationClass.strRegistrationCode = txt認証コード.Text

                Dim serializer As New XmlSerializer(GetType(RegistrationClass))
                Dim fs As New FileStream(str_書込場所, FileMode.Create)

                serializer.Serialize(fs, RegistrationClass)
                fs.Close()

                ' ファイルのシステムを 非表示 に変更する
                System.IO.File.SetAttributes(str_書込場所, _
                    System.IO.File.GetAttributes(str_書込場所) Or _
                    System.IO.FileAttributes.Hidden)

                MsgBox("認証コードが確認できました")
                Me.Close()
            Else
                MsgBox("認証コードが誤っています")
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("認証に失敗しました" + vbCrLf + "もう一度認証を試みてください")
            '認証コード設定ファイルを削除する
            System.IO.File.Delete("C:\RegistrationSetting.xml")
            Me.Close()
        End Try


    End Sub
End Class
