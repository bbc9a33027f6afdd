' Prints address records through an Excel template, placing each value at a cell given by
' coordinate rows from the database. Print and LabelPrint both load the rows of T_住所録エクセル座標 whose
' コード matches _code and open the template in a late-bound Excel instance. They then write each
' listed cell, print directly or show a preview, and release Excel in Finally. Each cell's text
' comes from 項目, which looks up the recipient record by _AddressCode and the sender record by
' _SasidasiCode, so those fields must be set before it runs. LabelPrint repeats the layout across
' a _X by _Y grid read from frmMain.dgv用紙, using セル変換 to turn column letters into numbers.
Imports System.Data.SqlClient

Module Excel_Export
    ''' <summary>
    ''' Callers set the public fields and then call Print or LabelPrint. Print overwrites
    ''' _AddressCode and _SasidasiCode and LabelPrint overwrites _AddressCode, so an instance
    ''' carries changed values from one call to the next.
    ''' </summary>
    Public Class ExcelPrint
        ''' <summary>
        ''' Path of the template workbook; it is opened, filled and closed with Close(False), so the
        ''' file on disk is not written.
        ''' </summary>
        Public _xslFile As String
        ''' <summary>
        ''' 1-based worksheet index passed to Sheets() by both print methods.
        ''' </summary>
        Public _sheetNo As Integer = 1
        Public _col As String = "A"
        Public _line As String = "1"
        ''' <summary>
        ''' Empty means a print preview in a visible Excel window; any other value sends the sheet
        ''' straight to that printer.
        ''' </summary>
        Public _printer As String = ""
        ''' <summary>
        ''' Matched against コード to choose which coordinate rows make up the layout.
        ''' </summary>
        Public _code As String = ""
        ''' <summary>
        ''' Used only in the message shown when no coordinate rows are found.
        ''' </summary>
        Public _name As String = ""
        ''' <summary>
        ''' Record No of the recipient in T_住所録 that 項目 looks up; Print cuts it at the first colon,
        ''' LabelPrint replaces it for each grid cell.
        ''' </summary>
        Public _AddressCode As String = ""
        Public _testFlg As Boolean = False
        ''' <summary>
        ''' _X and _Y are the label counts across and down; LabelPrint reads grid cell (x-1, y-1) of
        ''' dgv用紙 for each pair.
        ''' </summary>
        Public _X As Integer
        Public _Y As Integer
        ''' <summary>
        ''' Record No of the sender in T_住所録; when empty, 項目 builds a sender row of empty strings.
        ''' </summary>
        Public _SasidasiCode As String = ""
        Public _Biko1 As String = ""
        Public _Biko2 As String = ""

        ''' <summary>
        ''' Fills one copy of the layout on the sheet. Each coordinate row gives a column letter, a
        ''' row number and an item name, and the text 項目 returns for that item is written to the
        ''' cell before printing.
        ''' </summary>
        Public Sub Print()
            Dim cnn As New System.Data.SqlClient.SqlConnection
            Dim da As SqlDataAdapter
            Dim dataset1 As DataSet
            Dim DS3 As DataRow
            Dim cb As SqlCommandBuilder
            Dim TableName As String

            Dim dt As DataTable
            Dim sql As String

            '//---------------------------------------
            '// XMLファイルからDB接続文字列を取得
            '//---------------------------------------
            xmlRead.XmlReader("C:\DBSetting.xml")
            ' The server name comes from XMLDirectory, read after the XmlReader call on the
            ' settings file, so that call has to come first.
            cnn.ConnectionString = "Data Source=" & XMLDirectory & ";" & _
                           "Initial Catalog=RDB;Integrated Security=true"


            TableName = "J"
            sql = "SELECT * FROM T_住所録エクセル座標 as j WHERE j.コード = @code ORDER BY j.No"

            da = New SqlDataAdapter(sql, cnn)
            ' If(_code, "") turns Nothing into an empty string, so the parameter always carries a
            ' value.
            da.SelectCommand.Parameters.AddWithValue("@code", If(_code, ""))
            dataset1 = New DataSet()
            ' Fill opens the closed connection itself and closes it again when done; rows arrive
            ' ordered by No.
            da.Fill(dataset1, TableName)
            ' 更新時に必要となるコマンドを生成する
            cb = New SqlCommandBuilder(da)

            dt = dataset1.Tables(TableName)

            ' With no coordinate rows the method returns before Excel is started, so nothing is
            ' opened or printed.
            If dt.Rows.Count = 0 Then
                MsgBox(_name & "の座標データがみあたりません")
                Exit Sub
            End If

            DS3 = dt.Rows(0)

            '変数定義
            Dim appExcel As Object = Nothing                ' Excel.Application
            Dim oBooks As Object = Nothing                  ' Excel.Bookクラスのインスタンス（開いている全てのBookオブジェクト）
            Dim xlBook As Object = Nothing                  ' Excel.Book
            Dim xlWrksheet As Object = Nothing
            Dim iCount As Integer

            Try
                ' Excel.Applicationオブジェクトを生成する
                ' Late Biningで実装
                Try
                    ' Excel is created by ProgID and held as Object, so each member call below is
                    ' resolved at run time and a missing member fails only when reached.
                    appExcel = CreateObject("Excel.Application")
                Catch ex As Exception
                    Throw New Exception("Microsoft Office Excelがインストールされていないため" & vbCrLf & "印刷できません。")
                End Try

                ' EXCELテンプレートの存在確認
                If Dir(_xslFile, FileAttribute.Normal) = "" Then
                    ' ファイルが存在しない場合例外をスロー

                    Throw New Exception("印刷用のエクセルファイルが見つかりませんでした。" & vbCrLf & _xslFile)
                End If

                ' Applicationの処理
                appExcel.WindowState = -4143
                ' 警告非表示
                appExcel.DisplayAlerts = False

                'Excel.Workbooksコレクションを取得する
                oBooks = appExcel.Workbooks

                ' テンプレートから処理対象のブックを開く
                xlBook = oBooks.Open(_xslFile)

                'エクセルのサンプルを書き込むセルを計算する
                If _AddressCode.IndexOf(":") > 0 Then
                    ' Only the part before the first colon is kept, e.g. "12:ABC" becomes "12"; a
                    ' colon at index 0 or no colon leaves the value unchanged.
                    _AddressCode = _AddressCode.Substring(0, _AddressCode.IndexOf(":"))
                End If

                ' The sender code is cut the same way and stays cut in the field for later calls
                ' on this instance.
                If _SasidasiCode.IndexOf(":") > 0 Then
                    _SasidasiCode = _SasidasiCode.Substring(0, _SasidasiCode.IndexOf(":"))
                End If

                ' Rows are written in No order, so if two rows name the same cell the later one's
                ' text remains.
                For iCount = 0 To dt.Rows.Count - 1
                    DS3 = dt.Rows(iCount)
                    ' A row is written only when 行, 列 and 項目 all hold values; other rows are
                    ' skipped without a message.
                    If IsDBNull(DS3("行")) = False And IsDBNull(DS3("列")) = False And IsDBNull(DS3("項目")) = False Then
                        ' The address is the column letter joined to the row number, e.g. 列 "C"
                        ' and 行 5 give "C5"; each call to 項目 runs one or two queries.
                        xlBook.Sheets(_sheetNo).range(DS3("列") & DS3("行")) = 項目(DS3("項目"))
                    End If
                Next
                ' The sheet printed is the same one the loop filled.
                xlWrksheet = xlBook.Sheets(_sheetNo)
                If _printer <> "" Then
                    ' Direct path: one collated copy goes to _printer while Excel stays hidden.
                    xlWrksheet.PrintOut(Copies:=1, ActivePrinter:=_printer, Collate:=True)
                Else
                    ' Excel is made visible for the preview and hidden again after PrintOut
                    ' returns.
                    appExcel.Visible = True
                    xlWrksheet.PrintOut(Copies:=1, Preview:=True, Collate:=True)
                    appExcel.visible = False
                End If
                xlWrksheet = Nothing

                ' Marking the book saved keeps Excel from treating it as changed when Close runs
                ' in Finally.
                xlBook.Saved = True
            Catch ex As Exception
                'PGからの呼び出し時はエラーメッセージをユーザーに表示
                MsgBox(ex.ToString)

                'キャッチした例外をスローする
                Throw ex
            Finally
                '**************************************************
                ' EXCEL帳票の終了処理（リソースの開放処理）
                '**************************************************
                ' COM参照を全て解放する
                If IsNothing(xlBook) = False Then
                    ' Excel.Bookのクローズ処理
                    ' Book クロース
                    xlBook.Close(False)

                    ' The book is released first, then the Workbooks collection, then Quit and the
                    ' application. Each COM reference taken above must be released before Excel
                    ' can exit; an object that is not a COM object has nothing to release.
                    If System.Runtime.InteropServices.Marshal.IsComObject(xlBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
                    xlBook = Nothing
                End If

                ' The Workbooks collection was held in its own variable, so it needs its own
                ' release.
                If IsNothing(oBooks) = False Then
                    If System.Runtime.InteropServices.Marshal.IsComObject(oBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBooks)
                    oBooks = Nothing
                End If

                ' Quit runs before the last reference is released so the Excel process can end.
                If IsNothing(appExcel) = False Then
                    ' アプリケーション側の終了処理
                    ' Application 終了
                    appExcel.Quit()
                    If System.Runtime.InteropServices.Marshal.IsComObject(appExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(appExcel)
                    appExcel = Nothing
                End If

                ' オブジェクトの削除(ガーベージコレクションを明示的に呼び出す)
                ' ※重要
                GC.Collect()

                ' Closing a connection that Fill has already closed has no effect.
                cnn.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Fills a sheet of labels. The coordinate rows describe one label, and that block is
        ''' copied once for each non-empty cell of the _X by _Y grid in frmMain.dgv用紙. Each copy
        ''' shows the record whose No is the text before the colon in that grid cell.
        ''' </summary>
        Public Sub LabelPrint()
            Dim cnn As New System.Data.SqlClient.SqlConnection
            Dim da As SqlDataAdapter
            Dim dataset1 As DataSet
            Dim DS3 As DataRow
            Dim cb As SqlCommandBuilder
            Dim TableName As String

            Dim dt As DataTable
            Dim sql As String
            Dim iCount As Integer

            '//---------------------------------------
            '// XMLファイルからDB接続文字列を取得
            '//---------------------------------------
            xmlRead.XmlReader("C:\DBSetting.xml")
            cnn.ConnectionString = "Data Source=" & XMLDirectory & ";" & _
                           "Initial Catalog=RDB;Integrated Security=true"


            TableName = "J"
            sql = "SELECT * FROM T_住所録エクセル座標 as j WHERE j.コード = @code ORDER BY j.No"

            ' Same coordinate query as Print; here the rows describe a single label.
            da = New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@code", If(_code, ""))
            dataset1 = New DataSet()
            da.Fill(dataset1, TableName)
            ' 更新時に必要となるコマンドを生成する
            cb = New SqlCommandBuilder(da)

            dt = dataset1.Tables(TableName)

            If dt.Rows.Count = 0 Then
                MsgBox(_name & "の座標データがみあたりません")
                Exit Sub
            End If


            ' Start values of 100 and 0 are replaced by the first valid row; only the maxima end
            ' up affecting the positions written below.
            Dim MinCol As Integer = 100
            Dim MinRow As Integer = 100
            Dim MaxCol As Integer = 0
            Dim MaxRow As Integer = 0

            'ラベル充填のためのセル最大最小範囲を求める
            For iCount = 0 To dt.Rows.Count - 1
                DS3 = dt.Rows(iCount)
                ' Rows missing 列 or 行 take no part in the extent, even if 項目 is set.
                If IsDBNull(DS3("列")) = False And IsDBNull(DS3("行")) = False Then
                    ' セル変換 returns 0 for a string outside A to CZ, which would set MinCol to 0.
                    If セル変換(DS3("列")) < MinCol Then
                        MinCol = セル変換(DS3("列"))
                    End If
                    If セル変換(DS3("列")) > MaxCol Then
                        MaxCol = セル変換(DS3("列"))
                    End If

                    ' 行 is compared as an integer, e.g. rows 2, 3 and 5 give MinRow 2 and MaxRow
                    ' 5.
                    If CInt(DS3("行")) < MinRow Then
                        MinRow = DS3("行")
                    End If
                    If CInt(DS3("行")) > MaxRow Then
                        MaxRow = DS3("行")
                    End If
                End If
            Next
            '変数定義
            Dim appExcel As Object = Nothing                ' Excel.Application
            Dim oBooks As Object = Nothing                  ' Excel.Bookクラスのインスタンス（開いている全てのBookオブジェクト）
            Dim xlBook As Object = Nothing                  ' Excel.Book
            Dim xlWrksheet As Object = Nothing

            Dim iCountX As Integer
            Dim iCountY As Integer

            Dim Address As String
            Try
                ' Excel.Applicationオブジェクトを生成する
                ' Late Biningで実装
                Try
                    appExcel = CreateObject("Excel.Application")
                Catch ex As Exception
                    Throw New Exception("Microsoft Office Excelがインストールされていないため" & vbCrLf & "印刷できません。")
                End Try

                ' EXCELテンプレートの存在確認
                If Dir(_xslFile, FileAttribute.Normal) = "" Then
                    ' ファイルが存在しない場合例外をスロー

                    Throw New Exception("印刷用のエクセルファイルが見つかりませんでした。" & vbCrLf & _xslFile)
                End If

                ' Applicationの処理
                appExcel.WindowState = -4143
                ' 警告非表示
                appExcel.DisplayAlerts = False

                'Excel.Workbooksコレクションを取得する
                oBooks = appExcel.Workbooks
                ' テンプレートから処理対象のブックを開く
                xlBook = oBooks.Open(_xslFile)

                'エクセルのサンプルを書き込むセルを計算する
                Address = ""
                ' x walks the grid columns and y the rows, so labels are filled column by column.
                For iCountX = 1 To _X
                    For iCountY = 1 To _Y
                        ' Empty grid cells get no label, leaving that block of the sheet as the
                        ' template has it.
                        If 住所録プロジェクト.frmMain.dgv用紙(iCountX - 1, iCountY - 1).Value <> "" Then

                            Address = 住所録プロジェクト.frmMain.dgv用紙(iCountX - 1, iCountY - 1).Value
                            ' The text before the first colon becomes the record No that 項目 reads;
                            ' a value with no colon makes Substring throw, which ends in the Catch
                            ' below.
                            _AddressCode = Address.Substring(0, Address.IndexOf(":"))

                            For iCount = 0 To dt.Rows.Count - 1
                                DS3 = dt.Rows(iCount)
                                ' Rows missing 行, 列 or 項目 are skipped, as in Print.
                                If IsDBNull(DS3("行")) = False And IsDBNull(DS3("列")) = False And IsDBNull(DS3("項目")) = False Then
                                    ' The step per label is MaxRow rows and MaxCol columns, since
                                    ' MinRow and MinCol cancel. Example: rows 2 to 5 and columns B
                                    ' to D give MaxRow 5 and MaxCol 4; a field at B2 of the label
                                    ' at x=2, y=3 lands at row 2+2*5=12, column 2+1*4=6 (F).
                                    xlBook.sheets(_sheetNo).cells(CInt(DS3("行")) + (iCountY - 1) * (MaxRow - MinRow + MinRow), セル変換(DS3("列")) + (iCountX - 1) * (MaxCol - MinCol + MinCol)) = 項目(DS3("項目"))
                                End If
                            Next
                        End If

                    Next
                Next

                ' Printing follows the same direct-or-preview choice as Print.
                xlWrksheet = xlBook.Sheets(_sheetNo)
                If _printer <> "" Then
                    xlWrksheet.PrintOut(Copies:=1, ActivePrinter:=_printer, Collate:=True)
                Else
                    appExcel.Visible = True
                    xlWrksheet.PrintOut(Copies:=1, Preview:=True, Collate:=True)
                    appExcel.visible = False

                End If
                xlWrksheet = Nothing


                xlBook.Saved = True
            Catch ex As Exception
                'PGからの呼び出し時はエラーメッセージをユーザーに表示
                MsgBox(ex.ToString)

                'キャッチした例外をスローする
                Throw ex
            Finally
                '**************************************************
                ' EXCEL帳票の終了処理（リソースの開放処理）
                '**************************************************
                ' COM参照を全て解放する
                If IsNothing(xlBook) = False Then
                    ' Excel.Bookのクローズ処理
                    ' Book クロース
                    xlBook.Close(False)

                    If System.Runtime.InteropServices.Marshal.IsComObject(xlBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
                    xlBook = Nothing
                End If

                If IsNothing(oBooks) = False Then
                    If System.Runtime.InteropServices.Marshal.IsComObject(oBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBooks)
                    oBooks = Nothing
                End If

                If IsNothing(appExcel) = False Then
                    ' アプリケーション側の終了処理
                    ' Application 終了
                    appExcel.Quit()
                    If System.Runtime.InteropServices.Marshal.IsComObject(appExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(appExcel)
                    appExcel = Nothing
                End If
                ' オブジェクトの削除(ガーベージコレクションを明示的に呼び出す)
                ' ※重要
                GC.Collect()

                cnn.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Turns an item name from the coordinate table into cell text. It loads the recipient row
        ''' by _AddressCode and, when _SasidasiCode is set, the sender row, then picks or joins
        ''' columns by name. Names starting with 差出人 read the sender row, the others read the
        ''' recipient row or frmMain text boxes, and any unknown name returns "???".
        ''' </summary>
        Private Function 項目(ByVal 名称 As String) As String
            Dim cnn As New System.Data.SqlClient.SqlConnection
            Dim da As SqlDataAdapter
            Dim dataset1 As DataSet
            Dim DS3 As DataRow
            Dim cb As SqlCommandBuilder
            Dim TableName As String

            Dim dt As DataTable
            Dim sql As String

            '//---------------------------------------
            '// XMLファイルからDB接続文字列を取得
            '//---------------------------------------
            xmlRead.XmlReader("C:\DBSetting.xml")
            cnn.ConnectionString = "Data Source=" & XMLDirectory & ";" & _
                           "Initial Catalog=RDB;Integrated Security=true"


            Dim da2 As SqlDataAdapter
            Dim cb2 As SqlCommandBuilder
            Dim dt2 As DataTable
            Dim DS4 As DataRow

            Dim TableName2 As String
            Dim sql2 As String

            TableName = "J"
            sql = "SELECT * FROM T_住所録 as j WHERE j.No = @no"
            da = New SqlDataAdapter(sql, cnn)
            ' _AddressCode must already be set by the caller; it is not cut at a colon here.
            da.SelectCommand.Parameters.AddWithValue("@no", _AddressCode)
            dataset1 = New DataSet()
            da.Fill(dataset1, TableName)
            ' 更新時に必要となるコマンドを生成する
            cb = New SqlCommandBuilder(da)
            dt = dataset1.Tables(TableName)
            ' When no record matches, Rows(0) throws; the exception reaches the calling method's
            ' Catch, which shows it and rethrows.
            DS3 = dt.Rows(0)

            TableName2 = "S"
            If _SasidasiCode <> "" Then
                sql2 = "SELECT * FROM T_住所録 as j WHERE j.No = @no"
                da2 = New SqlDataAdapter(sql2, cnn)
                da2.SelectCommand.Parameters.AddWithValue("@no", _SasidasiCode)
                ' The sender rows go into the same DataSet under table name "S", beside "J".
                da2.Fill(dataset1, TableName2)
                ' 更新時に必要となるコマンドを生成する
                cb2 = New SqlCommandBuilder(da2)
                dt2 = dataset1.Tables(TableName2)
                DS4 = dt2.Rows(0)
            Else
                ' With no sender code, a one-row table whose columns all hold empty strings is
                ' built, so sender items give "" or only their prefix, e.g. 差出人TEL:電話番号 returns
                ' "TEL:".
                dt2 = New DataTable
                dataset1.Tables.Add(dt2)
                ' These column names match the ones the 差出人 cases read; a name missing here would
                ' throw when that case runs.
                dt2.Columns.Add("名称", GetType(String))
                dt2.Columns.Add("カナ", GetType(String))
                dt2.Columns.Add("郵便", GetType(String))
                dt2.Columns.Add("住所１", GetType(String))
                dt2.Columns.Add("住所２", GetType(String))
                dt2.Columns.Add("担当者", GetType(String))
                dt2.Columns.Add("敬称", GetType(String))
                dt2.Columns.Add("電話番号", GetType(String))
                dt2.Columns.Add("携帯番号", GetType(String))
                dt2.Columns.Add("FAX番号", GetType(String))
                dt2.Columns.Add("メール", GetType(String))

                DS4 = dt2.NewRow
                DS4("名称") = ""
                DS4("カナ") = ""
                DS4("郵便") = ""
                DS4("住所１") = ""
                DS4("住所２") = ""
                DS4("担当者") = ""
                DS4("敬称") = ""
                DS4("電話番号") = ""
                DS4("携帯番号") = ""
                DS4("FAX番号") = ""
                DS4("メール") = ""

                dt2.Rows.Add(DS4)

            End If

            Select Case 名称
                Case "名称"
                    Return DS3("名称")

                Case "名称＋敬称"
                    Return DS3("名称") + " " + DS3("敬称")

                Case "名称(担当者)敬称"
                    ' An empty 担当者 gives name, space, honorific; otherwise the person goes between
                    ' them with no space before the honorific, e.g. "A", "B", "C" give "A BC".
                    If DS3("担当者") = "" Then
                        Return DS3("名称") + " " + DS3("敬称")
                    Else
                        Return DS3("名称") + " " + DS3("担当者") + DS3("敬称")
                    End If
                Case "カナ"
                    Return DS3("カナ")

                Case "郵便"
                    ' Only an 8-character value is printed whole; a 7-character value gives ""
                    ' here, though the single-digit items below accept it.
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便")
                    Else
                        Return ""
                    End If
                Case "〒郵便"
                    If DS3("郵便").length = 8 Then
                        Return "〒" + DS3("郵便")
                    Else
                        Return ""
                    End If
                Case "住所１"
                    Return DS3("住所１")
                Case "住所２"
                    Return DS3("住所２")

                Case "住所１＋２"
                    ' The two address lines are joined with no separator.
                    Return DS3("住所１") & DS3("住所２")
                Case "担当者"
                    Return DS3("担当者")
                Case "担当者＋敬称"
                    Return DS3("担当者") + " " + DS3("敬称")
                Case "敬称"
                    Return DS3("敬称")
                Case "電話番号"
                    Return DS3("電話番号")
                Case "TEL:電話番号"
                    Return "TEL:" + DS3("電話番号")
                Case "携帯番号"
                    Return DS3("携帯番号")
                Case "携帯:携帯番号"
                    Return "携帯:" + DS3("携帯番号")
                Case "FAX番号"
                    Return DS3("FAX番号")
                Case "FAX:FAX番号"
                    Return "FAX:" + DS3("FAX番号")
                Case "メール"
                    Return DS3("メール")
                Case "Mail:メール"
                    Return "Mail:" + DS3("メール")
                ' Digits 1 to 3 use the same index for 8- and 7-character values; any other length
                ' gives "".
                Case "郵便１桁目"
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便").substring(0, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(0, 1)
                    Else
                        Return ""
                    End If
                Case "郵便２桁目"
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便").substring(1, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(1, 1)
                    Else
                        Return ""
                    End If
                Case "郵便３桁目"
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便").substring(2, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(2, 1)
                    Else
                        Return ""
                    End If
                Case "郵便４桁目"
                    If DS3("郵便").length = 8 Then
                        ' From digit 4 on, an 8-character value skips index 3: "123-4567" gives
                        ' substring(4,1) = "4", the same as index 3 of "1234567".
                        Return DS3("郵便").substring(4, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(3, 1)
                    Else
                        Return ""
                    End If
                Case "郵便５桁目"
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便").substring(5, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(4, 1)
                    Else
                        Return ""
                    End If
                Case "郵便６桁目"
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便").substring(6, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(5, 1)
                    Else
                        Return ""
                    End If
                Case "郵便７桁目"
                    If DS3("郵便").length = 8 Then
                        Return DS3("郵便").substring(7, 1)
                    ElseIf DS3("郵便").length = 7 Then
                        Return DS3("郵便").substring(6, 1)
                    Else
                        Return ""
                    End If

                ' Sender cases mirror the recipient cases but read DS4.
                Case "差出人名称"
                    Return DS4("名称")

                Case "差出人名称＋敬称"
                    Return DS4("名称") + " " + DS4("敬称")

                ' Name and person are joined with one space, so an empty 担当者 leaves the name
                ' followed by a space.
                Case "差出人名称＋担当者"
                    Return DS4("名称") + " " + DS4("担当者")

                Case "差出人カナ"
                    Return DS4("カナ")

                Case "差出人郵便"
                    ' As for the recipient, only an 8-character value is printed whole.
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便")
                    Else
                        Return ""
                    End If
                Case "差出人〒郵便"
                    If DS4("郵便").length = 8 Then
                        Return "〒" + DS4("郵便")
                    Else
                        Return ""
                    End If
                Case "差出人住所１"
                    Return DS4("住所１")
                Case "差出人住所２"
                    Return DS4("住所２")

                Case "差出人住所１＋２"
                    Return DS4("住所１") & DS4("住所２")
                Case "差出人担当者"
                    Return DS4("担当者")
                Case "差出人担当者＋敬称"
                    Return DS4("担当者") + " " + DS4("敬称")
                Case "差出人敬称"
                    Return DS4("敬称")
                Case "差出人電話番号"
                    Return DS4("電話番号")
                Case "差出人TEL:電話番号"
                    Return "TEL:" + DS4("電話番号")
                Case "差出人携帯番号"
                    Return DS4("携帯番号")
                Case "差出人携帯:携帯番号"
                    Return "携帯:" + DS4("携帯番号")
                Case "差出人FAX番号"
                    Return DS4("FAX番号")
                Case "差出人FAX:FAX番号"
                    Return "FAX:" + DS4("FAX番号")
                Case "差出人メール"
                    Return DS4("メール")
                Case "差出人Mail:メール"
                    Return "Mail:" + DS4("メール")
                Case "差出人郵便１桁目"
                    ' Sender digits use the same index rules as the recipient's: lengths 8 and 7
                    ' only.
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(0, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(0, 1)
                    Else
                        Return ""
                    End If
                Case "差出人郵便２桁目"
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(1, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(1, 1)
                    Else
                        Return ""
                    End If
                Case "差出人郵便３桁目"
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(2, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(2, 1)
                    Else
                        Return ""
                    End If

                Case "差出人郵便４桁目"
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(4, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(3, 1)
                    Else
                        Return ""
                    End If
                Case "差出人郵便５桁目"
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(5, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(4, 1)
                    Else
                        Return ""
                    End If
                Case "差出人郵便６桁目"
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(6, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(5, 1)
                    Else
                        Return ""
                    End If
                Case "差出人郵便７桁目"
                    If DS4("郵便").length = 8 Then
                        Return DS4("郵便").substring(7, 1)
                    ElseIf DS4("郵便").length = 7 Then
                        Return DS4("郵便").substring(6, 1)
                    Else
                        Return ""
                    End If

                ' These items read text on frmMain at print time, not the database, so every label
                ' on a sheet gets the same text.
                Case "印刷用メモ"
                    Return 住所録プロジェクト.frmMain.txt印刷用メモ.Text
                Case "備考１単票"
                    Return 住所録プロジェクト.frmMain.txt備考１.Text
                Case "備考２単票"
                    Return 住所録プロジェクト.frmMain.txt備考２.Text
                Case "備考１ラベル"
                    Return 住所録プロジェクト.frmMain.txtラベル備考１.Text
                Case "備考２ラベル"
                    Return 住所録プロジェクト.frmMain.txtラベル備考２.Text

            End Select
            ' Any name not matched above, including one differing by a single full-width or
            ' half-width character, returns "???", and that text is printed.
            Return "???"
        End Function
        ''' <summary>
        ''' Maps a column letter string to its 1-based column number, A=1 through Z=26 and AA=27
        ''' through CZ=104, by exact string match.
        ''' </summary>
        Private Function セル変換(ByVal strL As String) As Integer
            Select Case strL
                Case "A"
                    Return 1
                Case "B"
                    Return 2
                Case "C"
                    Return 3
                Case "D"
                    Return 4
                Case "E"
                    Return 5
                Case "F"
                    Return 6
                Case "G"
                    Return 7
                Case "H"
                    Return 8
                Case "I"
                    Return 9
                Case "J"
                    Return 10
                Case "K"
                    Return 11
                Case "L"
                    Return 12
                Case "M"
                    Return 13
                Case "N"
                    Return 14
                Case "O"
                    Return 15
                Case "P"
                    Return 16
                Case "Q"
                    Return 17
                Case "R"
                    Return 18
                Case "S"
                    Return 19
                Case "T"
                    Return 20
                Case "U"
                    Return 21
                Case "V"
                    Return 22
                Case "W"
                    Return 23
                Case "X"
                    Return 24
                Case "Y"
                    Return 25
                Case "Z"
                    Return 26

                ' Two-letter columns are 26 times the first letter's position plus the second's,
                ' e.g. AA = 27, BA = 53, CA = 79.
                Case "AA"
                    Return 27
                Case "AB"
                    Return 28
                Case "AC"
                    Return 29
                Case "AD"
                    Return 30
                Case "AE"
                    Return 31
                Case "AF"
                    Return 32
                Case "AG"
                    Return 33
                Case "AH"
                    Return 34
                Case "AI"
                    Return 35
                Case "AJ"
                    Return 36
                Case "AK"
                    Return 37
                Case "AL"
                    Return 38
                Case "AM"
                    Return 39
                Case "AN"
                    Return 40
                Case "AO"
                    Return 41
                Case "AP"
                    Return 42
                Case "AQ"
                    Return 43
                Case "AR"
                    Return 44
                Case "AS"
                    Return 45
                Case "AT"
                    Return 46
                Case "AU"
                    Return 47
                Case "AV"
                    Return 48
                Case "AW"
                    Return 49
                Case "AX"
                    Return 50
                Case "AY"
                    Return 51
                Case "AZ"
                    Return 52

                Case "BA"
                    Return 53
                Case "BB"
                    Return 54
                Case "BC"
                    Return 55
                Case "BD"
                    Return 56
                Case "BE"
                    Return 57
                Case "BF"
                    Return 58
                Case "BG"
                    Return 59
                Case "BH"
                    Return 60
                Case "BI"
                    Return 61
                Case "BJ"
                    Return 62
                Case "BK"
                    Return 63
                Case "BL"
                    Return 64
                Case "BM"
                    Return 65
                Case "BN"
                    Return 66
                Case "BO"
                    Return 67
                Case "BP"
                    Return 68
                Case "BQ"
                    Return 69
                Case "BR"
                    Return 70
                Case "BS"
                    Return 71
                Case "BT"
                    Return 72
                Case "BU"
                    Return 73
                Case "BV"
                    Return 74
                Case "BW"
                    Return 75
                Case "BX"
                    Return 76
                Case "BY"
                    Return 77
                Case "BZ"
                    Return 78

                Case "CA"
                    Return 79
                Case "CB"
                    Return 80
                Case "CC"
                    Return 81
                Case "CD"
                    Return 82
                Case "CE"
                    Return 83
                Case "CF"
                    Return 84
                Case "CG"
                    Return 85
                Case "CH"
                    Return 86
                Case "CI"
                    Return 87
                Case "CJ"
                    Return 88
                Case "CK"
                    Return 89
                Case "CL"
                    Return 90
                Case "CM"
                    Return 91
                Case "CN"
                    Return 92
                Case "CO"
                    Return 93
                Case "CP"
                    Return 94
                Case "CQ"
                    Return 95
                Case "CR"
                    Return 96
                Case "CS"
                    Return 97
                Case "CT"
                    Return 98
                Case "CU"
                    Return 99
                Case "CV"
                    Return 100
                Case "CW"
                    Return 101
                Case "CX"
                    Return 102
                Case "CY"
                    Return 103
                Case "CZ"
                    Return 104


            End Select
            ' Any other string, such as a blank or three letters, returns 0.
            Return 0
        End Function
    End Class

    Public Class Form1

        ''' <summary>
        ''' The base constructor runs before InitializeComponent, the order the designer call
        ''' expects.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            'この呼び出しはwindowsフォームデザイナで必要です。
            InitializeComponent()

        End Sub

    End Class
End Module
