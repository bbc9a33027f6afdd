' SQL Server stand-in for 宛名書き住所録: a small working replacement, not SQL Server.
' It listens on 127.0.0.1, speaks the part of the TDS protocol that the program's SqlClient uses
' (pre-login, login, SQL batches, sp_executesql calls, browse-mode metadata for SqlCommandBuilder)
' and hands every statement to SQLite (Microsoft.Data.Sqlite), which keeps the database RDB in one
' file. The sign-in token of Integrated Security is accepted as it is: this is its stand-in too.
' Usage: SqlServer [port=1433] [database file=RDB.sqlite] [schema=RDB.sql]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Serves each client on its own background thread, which reads whole TDS messages, answers
''' pre-login and login with fixed replies and sends batches and sp_executesql calls through Execute
''' to SQLite, returning the results as TDS tokens. All connections share one SQLite connection, and
''' dbLock serializes their statements, so a transaction begun by one client covers the statements
''' of all, unlike SQL Server, which keeps each session's transactions apart.
''' </summary>
Module Program
    Private db As SqliteConnection
    Private ReadOnly dbLock As New Object
    ' Japanese_CI_AS
    Private ReadOnly Collation As Byte() = {&H11, &H4, &HD0, &H0, &H0}
    Private Const PacketSize As Integer = 4096
    Private ReadOnly Debug As Boolean = Environment.GetEnvironmentVariable("SQLSTUB_DEBUG") = "1"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 1433)
        Dim dbFile As String = If(args.Length > 1, args(1), "RDB.sqlite")
        Dim schema As String = If(args.Length > 2, args(2), "RDB.sql")
        Dim isNew As Boolean = Not File.Exists(dbFile)
        db = New SqliteConnection("Data Source=" & dbFile)
        db.Open()
        If isNew Then
            Using cmd = db.CreateCommand()
                ' T-SQL identity columns become SQLite's own.
                cmd.CommandText = Regex.Replace(File.ReadAllText(schema), "\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                cmd.ExecuteNonQuery()
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:" & port & ", database " & Path.GetFullPath(dbFile))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    ''' <summary>The SET options of one connection.</summary>
    Private Class Session
        Public FmtOnly As Boolean
        Public Browse As Boolean
    End Class

    Private Sub Serve(client As TcpClient)
        Dim session As New Session
        Using client
            Dim s = client.GetStream()
            Try
                Do
                    Dim msgType As Byte
                    Dim msg = ReadMessage(s, msgType)
                    If msg Is Nothing Then Exit Do
                    Dim resp As Byte()
                    Select Case msgType
                        Case &H12 : resp = PreLoginResponse()
                        ' The login packet is never read, so any user, password, database or
                        ' requested packet size is accepted and the reply always names database
                        ' RDB, unlike SQL Server, which checks the login and switches to the
                        ' requested database.
                        Case &H10 : resp = LoginResponse()
                        Case &H1 : resp = Batch(session, msg)
                        Case &H3 : resp = Rpc(session, msg)
                        Case &H6 : resp = DoneToken(&HFD, &H20, 0)
                        Case Else : resp = DoneToken(&HFD, 0, 0)
                    End Select
                    WriteMessage(s, resp)
                Loop
            Catch ex As IOException
            Catch ex As SocketException
            End Try
        End Using
    End Sub

#Region "packets"
    Private Function ReadExactly(s As Stream, n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r = s.Read(buf, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function

    ''' <summary>Reads one message, which may span several packets, and returns its payload.</summary>
    Private Function ReadMessage(s As Stream, ByRef msgType As Byte) As Byte()
        Dim payload As New MemoryStream
        Do
            Dim header = ReadExactly(s, 8)
            If header Is Nothing Then Return Nothing
            msgType = header(0)
            Dim length As Integer = header(2) * 256 + header(3)
            Dim body = ReadExactly(s, length - 8)
            If body Is Nothing Then Return Nothing
            payload.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return payload.ToArray()
        Loop
    End Function

    Private Sub WriteMessage(s As Stream, data As Byte())
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim n = Math.Min(PacketSize - 8, data.Length - offset)
            Dim last = offset + n >= data.Length
            Dim length = n + 8
            Dim header As Byte() = {&H4, CByte(If(last, 1, 0)), CByte(length >> 8), CByte(length And &HFF), 0, 0, packetId, 0}
            s.Write(header, 0, 8)
            s.Write(data, offset, n)
            offset += n
            packetId = CByte((packetId + 1) And &HFF)
            If last Then Exit Do
        Loop
        s.Flush()
    End Sub
#End Region

#Region "tokens"
    Private Sub BVarChar(w As BinaryWriter, text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    Private Sub USVarChar(w As BinaryWriter, text As String)
        w.Write(CUShort(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    ''' <summary>Writes a token whose body starts with its own USHORT length.</summary>
    Private Sub LengthToken(w As BinaryWriter, token As Byte, body As Action(Of BinaryWriter))
        Dim ms As New MemoryStream
        body(New BinaryWriter(ms))
        w.Write(token)
        w.Write(CUShort(ms.Length))
        w.Write(ms.ToArray())
    End Sub

    Private Sub Done(w As BinaryWriter, token As Byte, status As Integer, count As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(&HC1))
        w.Write(count)
    End Sub

    Private Function DoneToken(token As Byte, status As Integer, count As Long) As Byte()
        Dim ms As New MemoryStream
        Done(New BinaryWriter(ms), token, status, count)
        Return ms.ToArray()
    End Function

    Private Function PreLoginResponse() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        Dim options As Byte()() = {New Byte() {11, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim ms As New MemoryStream
        Dim offset As Integer = options.Length * 5 + 1
        For i = 0 To options.Length - 1
            ms.WriteByte(CByte(i))
            ms.WriteByte(CByte(offset >> 8)) : ms.WriteByte(CByte(offset And &HFF))
            ms.WriteByte(0) : ms.WriteByte(CByte(options(i).Length))
            offset += options(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each o In options
            ms.Write(o, 0, o.Length)
        Next
        Return ms.ToArray()
    End Function

    Private Function LoginResponse() As Byte()
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        LengthToken(w, &HE3, Sub(b)
                                 b.Write(CByte(1)) : BVarChar(b, "RDB") : BVarChar(b, "master")
                             End Sub)
        LengthToken(w, &HE3, Sub(b)
                                 b.Write(CByte(7)) : b.Write(CByte(5)) : b.Write(Collation) : b.Write(CByte(0))
                             End Sub)
        LengthToken(w, &HE3, Sub(b)
                                 b.Write(CByte(4)) : BVarChar(b, CStr(PacketSize)) : BVarChar(b, CStr(PacketSize))
                             End Sub)
        LengthToken(w, &HAD, Sub(b)
                                 b.Write(CByte(1))
                                 ' A fixed TDS version is acknowledged whatever version the client
                                 ' asked for, unlike SQL Server, which answers with a version both
                                 ' sides support.
                                 b.Write(New Byte() {&H74, 0, 0, 4})
                                 BVarChar(b, "Microsoft SQL Server")
                                 b.Write(New Byte() {11, 0, 0, 0})
                             End Sub)
        Done(w, &HFD, 0, 0)
        Return ms.ToArray()
    End Function

    Private Sub ErrorToken(w As BinaryWriter, message As String)
        LengthToken(w, &HAA, Sub(b)
                                 ' Every error goes out as number 50000, state 1, severity 16,
                                 ' whatever its cause, unlike SQL Server, whose messages carry
                                 ' their own numbers, so code that tests SqlException.Number
                                 ' always sees 50000.
                                 b.Write(50000) : b.Write(CByte(1)) : b.Write(CByte(16))
                                 USVarChar(b, message) : BVarChar(b, "SqlServerStandIn") : BVarChar(b, "")
                                 b.Write(1)
                             End Sub)
    End Sub
#End Region

#Region "requests"
    ''' <summary>Skips ALL_HEADERS at the start of a batch or RPC payload.</summary>
    Private Function SkipHeaders(msg As Byte()) As Integer
        Return BitConverter.ToInt32(msg, 0)
    End Function

    Private Function Batch(session As Session, msg As Byte()) As Byte()
        Dim start = SkipHeaders(msg)
        Dim sql = Encoding.Unicode.GetString(msg, start, msg.Length - start)
        Return Execute(session, sql, New List(Of SqliteParameter), False)
    End Function

    Private Function Rpc(session As Session, msg As Byte()) As Byte()
        Dim r As New BinaryReader(New MemoryStream(msg))
        r.BaseStream.Position = SkipHeaders(msg)
        Dim nameLength = r.ReadUInt16()
        Dim procName As String
        If nameLength = &HFFFF Then
            procName = If(r.ReadUInt16() = 10, "sp_executesql", "?")
        Else
            procName = Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2))
        End If
        r.ReadUInt16()
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < msg.Length
            Dim name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte()
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        ' Only sp_executesql is carried out; any other procedure, by name or by ID, gets the
        ' not-found error.
        If procName.ToLowerInvariant() <> "sp_executesql" OrElse values.Count = 0 Then
            Dim ms As New MemoryStream
            Dim w As New BinaryWriter(ms)
            ErrorToken(w, "Could not find stored procedure '" & procName & "'.")
            Done(w, &HFE, 2, 0)
            Return ms.ToArray()
        End If
        Dim parameters As New List(Of SqliteParameter)
        ' The declaration list in the second parameter is skipped, so each value keeps the type it
        ' was sent with instead of being converted to the declared type as SQL Server does.
        For i = 2 To values.Count - 1
            Dim v = values(i).Value
            If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
            parameters.Add(New SqliteParameter(values(i).Key, If(v, DBNull.Value)))
        Next
        Return Execute(session, CStr(values(0).Value), parameters, True)
    End Function

    ''' <summary>Reads one RPC parameter value after its TYPE_INFO.</summary>
    Private Function ReadValue(r As BinaryReader) As Object
        Dim type = r.ReadByte()
        Select Case type
            Case &H26, &H68, &H6D ' INTN, BITN, FLTN
                r.ReadByte()
                Dim n = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim b = r.ReadBytes(n)
                If type = &H68 Then Return b(0) <> 0
                If type = &H6D Then Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                Select Case n
                    Case 1 : Return CLng(b(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                Dim enc As Encoding = If(type = &HE7 OrElse type = &HEF, Encoding.Unicode, Encoding.Latin1)
                Dim maxLength = r.ReadUInt16()
                r.ReadBytes(5)
                If maxLength = &HFFFF Then
                    Dim total = r.ReadUInt64()
                    If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
                    Dim data As New MemoryStream
                    Do
                        Dim chunk = r.ReadUInt32()
                        If chunk = 0 Then Exit Do
                        data.Write(r.ReadBytes(CInt(chunk)))
                    Loop
                    Return enc.GetString(data.ToArray())
                End If
                Dim n = r.ReadUInt16()
                If n = &HFFFF Then Return Nothing
                Return enc.GetString(r.ReadBytes(n))
            Case &H63 ' NTEXT
                r.ReadInt32()
                r.ReadBytes(5)
                Dim n = r.ReadInt32()
                If n < 0 Then Return Nothing
                Return Encoding.Unicode.GetString(r.ReadBytes(n))
        End Select
        ' Other parameter types, such as datetime or decimal, are refused here, although SQL
        ' Server accepts them.
        Throw New NotSupportedException("parameter type 0x" & type.ToString("X2"))
    End Function
#End Region

#Region "statements"
    Private ReadOnly SetOption As New Regex("\s*\bSET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF)\s*;?", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Runs a batch: the SET FMTONLY and SET NO_BROWSETABLE options that SqlClient wraps around a
    ''' statement change the session, everything between them goes to SQLite.
    ''' </summary>
    Private Function Execute(session As Session, sql As String, parameters As List(Of SqliteParameter), isRpc As Boolean) As Byte()
        If Debug Then Console.WriteLine("SQL: " & sql & " [" & String.Join(", ", parameters.Select(Function(p) p.ParameterName & "=" & Convert.ToString(p.Value))) & "]")
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        Dim doneToken As Byte = If(isRpc, &HFF, &HFD)
        Dim failed As Boolean = False
        Dim saved As New Session With {.FmtOnly = session.FmtOnly, .Browse = session.Browse}
        Dim position As Integer = 0
        Dim pieces As New List(Of String)
        For Each m As Match In SetOption.Matches(sql)
            pieces.Add(sql.Substring(position, m.Index - position))
            pieces.Add(m.Value)
            position = m.Index + m.Length
        Next
        pieces.Add(sql.Substring(position))
        For Each piece In pieces
            Dim m = SetOption.Match(piece)
            If m.Success AndAlso m.Value = piece Then
                Dim isOn = m.Groups(2).Value.ToUpperInvariant() = "ON"
                If m.Groups(1).Value.ToUpperInvariant() = "FMTONLY" Then session.FmtOnly = isOn Else session.Browse = isOn
            ElseIf piece.Trim() <> "" AndAlso Not failed Then
                Try
                    SyncLock dbLock
                        ' Apart from the two rewrites in Translate, T-SQL reaches SQLite
                        ' unchanged, so constructs SQLite lacks, such as TOP or GETDATE(), fail
                        ' here where SQL Server runs them.
                        RunStatement(session, w, Translate(piece), parameters, doneToken)
                    End SyncLock
                Catch ex As Exception
                    If Debug Then Console.WriteLine("ERROR: " & ex.Message)
                    ErrorToken(w, ex.Message)
                    failed = True
                End Try
            End If
        Next
        If isRpc Then
            ' SET options inside sp_executesql last only for that call.
            session.FmtOnly = saved.FmtOnly : session.Browse = saved.Browse
            w.Write(CByte(&H79)) : w.Write(0)
            Done(w, &HFE, If(failed, 2, 0), 0)
        Else
            Done(w, &HFD, If(failed, 2, 0), 0)
        End If
        Return ms.ToArray()
    End Function

    ''' <summary>
    ''' Translates only what SQLite reads otherwise: + next to a string literal joins strings, and a
    ''' number written right before a keyword ("0AND") is parted from it.
    ''' </summary>
    Public Function Translate(sql As String) As String
        Dim tokens As New List(Of String)
        For Each m As Match In Regex.Matches(sql, "'(?:[^']|'')*'|\[[^\]]*\]|""[^""]*""|\d+(?:\.\d+)?|[\w@]+|\s+|.", RegexOptions.Singleline)
            tokens.Add(m.Value)
        Next
        Dim result As New StringBuilder
        For i = 0 To tokens.Count - 1
            Dim t = tokens(i)
            If t = "+" AndAlso (Neighbour(tokens, i, -1).StartsWith("'") OrElse Neighbour(tokens, i, 1).StartsWith("'")) Then t = "||"
            result.Append(t)
            If Char.IsDigit(t(0)) AndAlso i + 1 < tokens.Count AndAlso (Char.IsLetter(tokens(i + 1)(0)) OrElse tokens(i + 1)(0) = "_"c) Then result.Append(" ")
        Next
        Return result.ToString()
    End Function

    Private Function Neighbour(tokens As List(Of String), i As Integer, direction As Integer) As String
        Dim j = i + direction
        While j >= 0 AndAlso j < tokens.Count AndAlso tokens(j).Trim() = ""
            j += direction
        End While
        Return If(j >= 0 AndAlso j < tokens.Count, tokens(j), "")
    End Function

    ''' <summary>The SQL Server type of one result column, as sent in COLMETADATA.</summary>
    Private Class Column
        Public Name As String
        Public Kind As String ' int, bigint, bit, float, nvarchar
        Public Length As Integer
        Public Nullable As Boolean = True
        Public Table As String
        Public BaseName As String
        Public IsKey As Boolean
        Public IsIdentity As Boolean
    End Class

    Private Sub RunStatement(session As Session, w As BinaryWriter, sql As String, parameters As List(Of SqliteParameter), doneToken As Byte)
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            For Each p In parameters
                cmd.Parameters.Add(New SqliteParameter(p.ParameterName, p.Value))
            Next
            Using reader = cmd.ExecuteReader()
                If reader.FieldCount = 0 Then
                    Done(w, doneToken, &H11, Math.Max(reader.RecordsAffected, 0))
                    Return
                End If
                Dim columns = DescribeColumns(reader)
                Dim rows As New List(Of Object())
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    rows.Add(values)
                End While
                For i = 0 To columns.Count - 1
                    If columns(i).Kind Is Nothing Then columns(i).Kind = InferKind(rows, i, columns(i))
                Next
                ' Under SET FMTONLY ON the statement is still run and only its rows are dropped,
                ' so an INSERT, UPDATE or DELETE changes the data, unlike SQL Server, which
                ' returns metadata without executing it.
                If session.FmtOnly Then rows.Clear()
                WriteResult(w, columns, rows, session.Browse)
                Done(w, doneToken, &H11, rows.Count)
            End Using
        End Using
    End Sub

    Private Function DescribeColumns(reader As SqliteDataReader) As List(Of Column)
        Dim schema = reader.GetSchemaTable()
        Dim columns As New List(Of Column)
        For i = 0 To reader.FieldCount - 1
            Dim c As New Column With {.Name = reader.GetName(i)}
            Dim row = schema.Rows(i)
            If Not IsDBNull(row("BaseTableName")) AndAlso CStr(row("BaseTableName")) <> "" Then
                c.Table = CStr(row("BaseTableName"))
                c.BaseName = CStr(row("BaseColumnName"))
                Using info = db.CreateCommand()
                    info.CommandText = "SELECT type, [notnull], pk FROM pragma_table_info(@t) WHERE name = @c"
                    info.Parameters.AddWithValue("@t", c.Table)
                    info.Parameters.AddWithValue("@c", c.BaseName)
                    Using r = info.ExecuteReader()
                        If r.Read() Then
                            Dim declared = r.GetString(0)
                            c.Nullable = r.GetInt64(1) = 0
                            c.IsKey = r.GetInt64(2) > 0
                            c.IsIdentity = c.IsKey AndAlso declared.ToUpperInvariant() = "INTEGER"
                            KindFromDeclared(c, declared)
                        End If
                    End Using
                End Using
            End If
            If Debug Then Console.WriteLine("  column " & c.Name & ": " & Convert.ToString(row("BaseTableName")) & "." & Convert.ToString(row("BaseColumnName")) & " " & c.Kind & " key=" & c.IsKey)
            columns.Add(c)
        Next
        Return columns
    End Function

    Private Sub KindFromDeclared(c As Column, declared As String)
        Dim m = Regex.Match(declared.ToLowerInvariant(), "^\s*(\w+)\s*(?:\(\s*(\d+)\s*\))?")
        Select Case m.Groups(1).Value
            Case "int", "integer", "smallint", "tinyint" : c.Kind = "int"
            Case "bigint" : c.Kind = "bigint"
            Case "bit" : c.Kind = "bit"
            Case "float", "real" : c.Kind = "float"
            Case Else
                c.Kind = "nvarchar"
                ' Declared types outside these, such as datetime or decimal, are reported as
                ' nvarchar of at most 4000 characters and their values sent as text, unlike SQL
                ' Server, which sends each column's own type.
                c.Length = If(m.Groups(2).Success, Math.Min(CInt(m.Groups(2).Value), 4000), 4000)
        End Select
    End Sub

    ''' <summary>A column without a declared type (an expression) takes the type of its values.</summary>
    Private Function InferKind(rows As List(Of Object()), i As Integer, c As Column) As String
        Dim kind As String = Nothing
        For Each row In rows
            Dim v = row(i)
            If IsDBNull(v) Then Continue For
            Dim k As String
            If TypeOf v Is Long Then
                k = If(CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue, "bigint", "int")
            ElseIf TypeOf v Is Double Then
                k = "float"
            Else
                k = "nvarchar"
            End If
            If kind Is Nothing OrElse kind = "int" AndAlso k <> "int" OrElse kind = "bigint" AndAlso (k = "float" OrElse k = "nvarchar") OrElse kind = "float" AndAlso k = "nvarchar" Then kind = k
        Next
        If kind Is Nothing OrElse kind = "nvarchar" Then
            c.Length = 4000
            Return "nvarchar"
        End If
        Return kind
    End Function

    Private Sub WriteResult(w As BinaryWriter, columns As List(Of Column), rows As List(Of Object()), browse As Boolean)
        ' COLMETADATA
        w.Write(CByte(&H81))
        w.Write(CUShort(columns.Count))
        For Each c In columns
            w.Write(0UI)
            Dim flags As Integer = If(c.Nullable, 1, 0)
            If c.IsIdentity Then
                flags = flags Or &H10
            ElseIf c.Table IsNot Nothing Then
                flags = flags Or &H8
            End If
            w.Write(CUShort(flags))
            ' NOT NULL columns go as the fixed types INT4, INT8, BIT and FLT8, the others as INTN,
            ' BITN and FLTN.
            Select Case c.Kind
                Case "int" : If c.Nullable Then w.Write(New Byte() {&H26, 4}) Else w.Write(CByte(&H38))
                Case "bigint" : If c.Nullable Then w.Write(New Byte() {&H26, 8}) Else w.Write(CByte(&H7F))
                Case "bit" : If c.Nullable Then w.Write(New Byte() {&H68, 1}) Else w.Write(CByte(&H32))
                Case "float" : If c.Nullable Then w.Write(New Byte() {&H6D, 8}) Else w.Write(CByte(&H3E))
                Case Else : w.Write(CByte(&HE7)) : w.Write(CUShort(c.Length * 2)) : w.Write(Collation)
            End Select
            BVarChar(w, c.Name)
        Next
        If browse Then
            ' TABNAME and COLINFO: the base table, base column names and key columns.
            Dim tables = columns.Where(Function(c) c.Table IsNot Nothing).Select(Function(c) c.Table).Distinct().ToList()
            LengthToken(w, &HA4, Sub(b)
                                     For Each t In tables
                                         b.Write(CByte(1)) : USVarChar(b, t)
                                     Next
                                 End Sub)
            LengthToken(w, &HA5, Sub(b)
                                     For i = 0 To columns.Count - 1
                                         Dim c = columns(i)
                                         b.Write(CByte(i + 1))
                                         b.Write(CByte(If(c.Table Is Nothing, 0, tables.IndexOf(c.Table) + 1)))
                                         Dim status As Integer = If(c.Table Is Nothing, &H4, 0) Or If(c.IsKey, &H8, 0)
                                         Dim different = c.BaseName IsNot Nothing AndAlso c.BaseName <> c.Name
                                         If different Then status = status Or &H20
                                         b.Write(CByte(status))
                                         If different Then BVarChar(b, c.BaseName)
                                     Next
                                 End Sub)
        End If
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To columns.Count - 1
                Dim v = row(i)
                Dim isNull = IsDBNull(v)
                Dim sizes As New Dictionary(Of String, Byte) From {{"int", 4}, {"bigint", 8}, {"bit", 1}, {"float", 8}}
                If sizes.ContainsKey(columns(i).Kind) AndAlso columns(i).Nullable Then w.Write(If(isNull, CByte(0), sizes(columns(i).Kind)))
                If isNull AndAlso columns(i).Kind <> "nvarchar" Then Continue For
                Select Case columns(i).Kind
                    Case "int" : w.Write(CInt(v))
                    Case "bigint" : w.Write(CLng(v))
                    Case "bit" : w.Write(CByte(If(CDbl(v) <> 0, 1, 0)))
                    Case "float" : w.Write(CDbl(v))
                    Case Else
                        If isNull Then
                            w.Write(CUShort(&HFFFF))
                        Else
                            Dim b = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                            w.Write(CUShort(b.Length)) : w.Write(b)
                        End If
                End Select
            Next
        Next
    End Sub
#End Region
End Module
