Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Public Module xmlRead
    Public str認証コード As String = "ANGEL86596473"

    ''' <summary>
    ''' Takes the full path of the XML file. On success it sets XMLDirectory from the file's
    ''' strDBLocation element.
    ''' </summary>
    Public Sub XmlReader(ByVal strDirectory As String)
        ' Mono maps "C:\..." (MONO_IOMAP) in File.Exists only once the path is made full.
        If File.Exists(Path.GetFullPath(strDirectory)) Then
            Dim obj As DBLocationClass
            Dim s As New XmlSerializer(GetType(DBLocationClass))
            Dim fs As New FileStream(strDirectory, FileMode.Open)
            Dim settings As New XmlReaderSettings()
            ' Rejecting DTDs and clearing the resolver stops the file from pulling in external
            ' entities or other files.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            ' The reader closes the file too, also when the file can't be read.
            settings.CloseInput = True
            Using xr As Global.System.Xml.XmlReader = Global.System.Xml.XmlReader.Create(fs, settings)
                obj = s.Deserialize(xr)
            End Using
            fs.Close()
            XMLDirectory = obj.strDBLocation
        Else
            ' A missing file only shows this message, and XMLDirectory keeps its previous value.
            MsgBox("データベースの初期設定ファイル" & vbCrLf & "[C:\DBSetting.xml]がありません")
        End If
    End Sub
    Public XMLDirectory As String
    ''' <summary>
    ''' The mail settings hold the account's password, so they are kept in the user's own
    ''' application data folder, which other users can't read and the user can write.
    ''' </summary>
    Public ReadOnly MailSettingFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData, Environment.SpecialFolderOption.Create), "MailSetting.xml")
    Public Class DBLocationClass
        Public strDBLocation As String
    End Class
    Public Class RegistrationClass
        Public strRegistrationCode As String
    End Class
    Public Class MailSettingClass
        Public strSMTP As String
        Public strAccount As String
        Public strPassWord As String
        Public strPort As String
        Public strSign As String
    End Class
    Public strID As String
    Public strKengen As String
    Public chkFlg As Boolean
    Public str薬局 As String
    Public str患者 As String
    Public str処方日 As String

End Module
