Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test helper: runs each test on one UI thread (the program's default form instances live
''' there), answers the program's message boxes with chosen buttons while recording their text,
''' hands the next modal forms to the test, and prepares the working folder and the database.
''' </summary>
Friend Module Ui
    Private uiForm As Form
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly handlers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Server As String = If(Environment.GetEnvironmentVariable("ADDRESSBOOK_SQLSERVER"), "127.0.0.1")
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "addressbook-tests-" & Process.GetCurrentProcess().Id)

    ''' <summary>Runs a test body on the UI thread and passes on what it throws.</summary>
    Public Sub Run(body As Action)
        If uiForm Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    AddHandler Application.ThreadException, Sub(sender, e) Messages.Add("例外: " & e.Exception.ToString())
                                    uiForm = New Form()
                                    Dim h = uiForm.Handle
                                    Dim pollTimer As New System.Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler pollTimer.Tick, Sub() Poll()
                                    pollTimer.Start()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        uiForm.Invoke(New MethodInvoker(Sub()
                                            Try
                                                body()
                                            Catch ex As Exception
                                                failure = ex
                                            End Try
                                        End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The buttons that the next message boxes are answered with (OK when none is left).</summary>
    Public Sub Answer(ParamArray results As DialogResult())
        For Each r In results
            answers.Enqueue(r)
        Next
    End Sub

    ''' <summary>What to do with the next modal form that is not a message box.</summary>
    Public Sub OnDialog(handler As Action(Of Form))
        handlers.Enqueue(handler)
    End Sub

    Private Sub Poll()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse seen.Contains(f) Then Continue For
            seen.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim answer = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                f.BeginInvoke(New MethodInvoker(Sub() f.DialogResult = answer))
            Else
                Dim handler = If(handlers.Count > 0, handlers.Dequeue(), Sub(x As Form) x.Close())
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        handler(f)
                                                    Catch ex As Exception
                                                        Messages.Add("例外: " & ex.ToString())
                                                        f.Close()
                                                    End Try
                                                End Sub))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A fresh start: closes the program's forms, empties the tables, removes the mail setting,
    ''' makes the working folder with its "C:" folder and, unless told not to, writes
    ''' C:\DBSetting.xml for the test server.
    ''' </summary>
    Public Sub Reset(Optional withSetting As Boolean = True)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot uiForm).ToList()
            f.Dispose()
        Next
        answers.Clear() : handlers.Clear() : Messages.Clear()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Path.Combine(Folder, "C:"))
        File.Delete(xmlRead.MailSettingFile)
        Environment.CurrentDirectory = Folder
        Dim setting As New xmlRead.DBLocationClass With {.strDBLocation = Server}
        Using fs As New FileStream(Path.Combine(Folder, "C:", "DBSetting.xml"), FileMode.Create)
            Call New Xml.Serialization.XmlSerializer(GetType(xmlRead.DBLocationClass)).Serialize(fs, setting)
        End Using
        For Each table In {"T_住所録", "T_住所録定型文", "T_住所録エクセルファイル", "T_住所録エクセル座標"}
            Execute("DELETE FROM " & table)
        Next
        If Not withSetting Then File.Delete(Path.Combine(Folder, "C:", "DBSetting.xml"))
    End Sub

    ''' <summary>Runs SQL on the test database; values become the parameters @p0, @p1, ...</summary>
    Public Function Query(sql As String, ParamArray values As Object()) As DataTable
        Dim ds As New DataSet
        Using da As New SqlDataAdapter(sql, "Data Source=" & Server & ";Initial Catalog=RDB;Integrated Security=true")
            For i = 0 To values.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
            Next
            da.Fill(ds)
        End Using
        Return If(ds.Tables.Count > 0, ds.Tables(0), Nothing)
    End Function

    Public Sub Execute(sql As String, ParamArray values As Object())
        Query(sql, values)
    End Sub

    ''' <summary>Adds a contact through SQL and returns its No.</summary>
    Public Function AddContact(name As String, Optional kana As String = "", Optional note As String = "", Optional category As String = "", Optional mail As String = "", Optional inactive As Boolean = False) As Integer
        Execute("INSERT INTO T_住所録 (大分類, 中分類, 小分類, 名称, カナ, 郵便, 住所１, 住所２, 担当者, 敬称, 電話番号, FAX番号, 携帯番号, メール, 検索用文字列, 一覧用注釈, メモ, 優先度, 差出人番号, 無効) " &
                "VALUES (@p0, '', '', @p1, @p2, '123-4567', '東京都', '1-1', '', '様', '03-1111-2222', '', '', @p3, '', @p4, '', 0, '', @p5)",
                category, name, kana, mail, note, inactive)
        Return CInt(Query("SELECT MAX(No) FROM T_住所録").Rows(0)(0))
    End Function

    ''' <summary>The program's default form instances (My.Forms).</summary>
    Public ReadOnly Property Forms As 住所録プロジェクト.My.MyProject.MyForms
        Get
            Return 住所録プロジェクト.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the main window as the start does (frmMain_Load runs).</summary>
    Public Function StartMain() As frmMain
        Dim main = Forms.frmMain
        main.Show()
        Return main
    End Function

    ''' <summary>Every control of a type inside a form, such as the parts of Mono's own dialogs.</summary>
    Public Function FindAll(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is T, {CType(c, T)}, {}).Concat(FindAll(Of T)(c)))
    End Function

    ''' <summary>Calls one of a form's own event handlers, as the control's event would.</summary>
    Public Sub Raise(target As Object, handler As String, ParamArray args As Object())
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub
End Module
