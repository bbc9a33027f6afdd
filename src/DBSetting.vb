Imports System.IO
Imports System.Xml.Serialization

Public Class DBSetting

    ''' <summary>
    ''' Shows the saved server only when C:\DBSetting.xml exists; xmlRead.XmlReader reads it into
    ''' xmlRead.XMLDirectory, the value frmMain puts after Data Source=.
    ''' </summary>
    Private Sub DBSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '保存済みの設定があれば表示する
        If File.Exists(Path.GetFullPath("C:\DBSetting.xml")) Then
            xmlRead.XmlReader("C:\DBSetting.xml")
            txtDBLocation.Text = xmlRead.XMLDirectory
        End If
    End Sub

    Private Sub btn設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn設定.Click
        'シリアライズするオブジェクト
        Dim f As New xmlRead.DBLocationClass
        f.strDBLocation = Me.txtDBLocation.Text

        Dim serializer As New XmlSerializer(GetType(xmlRead.DBLocationClass))
        ' FileMode.Create overwrites an existing file, so each save replaces the previous setting
        ' whole.
        Dim fls As New FileStream("C:\DBSetting.xml", FileMode.Create)
        serializer.Serialize(fls, f)
        fls.Close()

        MsgBox("データベース設定完了")
        Me.Close()
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub DBSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close lets the default instance be rebuilt, so each DBSetting.ShowDialog
        ' runs Load again and rereads the file.
        Me.Dispose()
    End Sub
End Class
