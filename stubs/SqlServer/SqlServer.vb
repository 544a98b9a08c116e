' Stand-in for Microsoft SQL Server, which cannot be had on these machines. It speaks enough of the
' TDS 7.4 protocol for System.Data.SqlClient (PRELOGIN without TLS, LOGIN7, SQL batches and
' sp_executesql RPCs) and hands every statement to one in-memory SQLite database (Mono.Data.Sqlite),
' rewriting only the T-SQL forms that BririBex's own SQL and schema use.
' Start: mono SqlServer.exe PORT SCRIPT... (listens on 127.0.0.1:PORT after running the scripts)
Module SqlServer

    Private ReadOnly m_Database As New SqliteConnection("Data Source=:memory:")

    ' TDS packet and token types.
    Private Const SQL_BATCH As Byte = &H1
    Private Const RPC As Byte = &H3
    Private Const REPLY As Byte = &H4
    Private Const LOGIN7 As Byte = &H10
    Private Const PRELOGIN As Byte = &H12
    Private Const DONE As Byte = &HFD
    Private Const DONEPROC As Byte = &HFE
    Private Const DONEINPROC As Byte = &HFF
    Private Const DONE_MORE As Short = &H1
    Private Const DONE_ERROR As Short = &H2
    Private Const DONE_COUNT As Short = &H10
    Private Const SP_EXECUTESQL As Integer = 10

    ' SQL_Latin1_General_CP1_CI_AS: LCID 1033 with its comparison flags, then sort ID 52.
    Private ReadOnly m_Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    ''' <summary>One statement's outcome: its columns as SQL Server types, its rows, the rows it changed.</summary>
    Private Class Result
        Public Names As New List(Of String)
        Public Types As New List(Of String)
        Public Rows As New List(Of Object())
        Public RowsAffected As Integer
    End Class

    Sub Main(ByVal args As String())
        m_Database.Open()
        For Each script In args.Skip(1)
            For Each statement In SplitStatements(File.ReadAllText(script))
                Execute(statement, Nothing)
            Next
        Next

        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & args(0))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim packetSize = 4096
            Dim type As Byte
            Do
                Dim message = ReadMessage(stream, type)
                If message Is Nothing Then Exit Do
                Dim reply As New BinaryWriter(New MemoryStream)
                Select Case type
                    Case PRELOGIN
                        ' VERSION, ENCRYPTION (not supported, so no TLS follows), INSTOPT and MARS,
                        ' each as token, offset and length, then their values.
                        reply.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                                                11, 0, 0, 0, 0, 0, 2, 0, 0})
                    Case LOGIN7
                        packetSize = BitConverter.ToInt32(message, 8)
                        ' The login's database name is only echoed back in the ENVCHANGE token;
                        ' every connection shares the one in-memory SQLite database, unlike SQL
                        ' Server, where each database is separate.
                        Dim database = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), BitConverter.ToUInt16(message, 70) * 2)
                        WriteLogin(reply, database, packetSize)
                    Case SQL_BATCH
                        Dim headers = BitConverter.ToInt32(message, 0)
                        RunBatch(reply, Encoding.Unicode.GetString(message, headers, message.Length - headers), Nothing, False)
                    Case RPC
                        RunRpc(reply, message)
                    Case Else
                        Exit Do
                End Select
                WriteMessage(stream, CType(reply.BaseStream, MemoryStream).ToArray(), packetSize)
            Loop
        End Using
    End Sub

    ''' <summary>Joins a message's packets; Nothing once the client has gone.</summary>
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadExactly(stream, header) Then Return Nothing
            type = header(0)
            Dim body((CInt(header(2)) << 8 Or header(3)) - 9) As Byte
            If Not ReadExactly(stream, body) Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(ByVal stream As Stream, ByVal buffer As Byte()) As Boolean
        Dim offset = 0
        While offset < buffer.Length
            Dim count = stream.Read(buffer, offset, buffer.Length - offset)
            If count = 0 Then Return False
            offset += count
        End While
        Return True
    End Function

    ''' <summary>Sends a reply in packets of the agreed size, the last one marked end of message.</summary>
    Private Sub WriteMessage(ByVal stream As Stream, ByVal data As Byte(), ByVal packetSize As Integer)
        Dim offset = 0
        Dim packetId = 1
        Do
            Dim length = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + length = data.Length
            stream.Write(New Byte() {REPLY, CByte(If(last, 1, 0)), CByte((length + 8) >> 8), CByte((length + 8) And 255),
                                     0, 0, CByte(packetId And 255), 0}, 0, 8)
            stream.Write(data, offset, length)
            offset += length
            packetId += 1
        Loop Until offset = data.Length
    End Sub

    Private Sub WriteLogin(ByVal reply As BinaryWriter, ByVal database As String, ByVal packetSize As Integer)
        Dim token = NewToken()
        token.Write(CByte(1))
        token.Write(New Byte() {&H74, 0, 0, 4})
        WriteBVarChar(token, "SQLite")
        token.Write(New Byte() {11, 0, 0, 0})
        WriteToken(reply, &HAD, token)

        token = NewToken()
        token.Write(CByte(1))
        WriteBVarChar(token, database)
        WriteBVarChar(token, "master")
        WriteToken(reply, &HE3, token)

        token = NewToken()
        token.Write(CByte(7))
        token.Write(CByte(m_Collation.Length))
        token.Write(m_Collation)
        token.Write(CByte(0))
        WriteToken(reply, &HE3, token)

        token = NewToken()
        token.Write(CByte(4))
        WriteBVarChar(token, packetSize.ToString())
        WriteBVarChar(token, packetSize.ToString())
        WriteToken(reply, &HE3, token)

        WriteDone(reply, DONE, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' An RPC of sp_executesql: the statement, the parameter declarations, then each parameter's
    ''' name and NVARCHAR value, bound as SQLite's @names.
    ''' </summary>
    Private Sub RunRpc(ByVal reply As BinaryWriter, ByVal message As Byte())
        Dim reader As New BinaryReader(New MemoryStream(message))
        reader.BaseStream.Position = reader.ReadInt32()
        If reader.ReadUInt16() <> &HFFFF OrElse reader.ReadUInt16() <> SP_EXECUTESQL Then
            WriteError(reply, "Only sp_executesql is served", DONEPROC)
            Return
        End If
        reader.ReadUInt16()
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While reader.BaseStream.Position < message.Length
            Dim name = Encoding.Unicode.GetString(reader.ReadBytes(reader.ReadByte() * 2))
            reader.ReadByte()
            If reader.ReadByte() <> &HE7 Then
                WriteError(reply, "Only NVARCHAR parameters are served", DONEPROC)
                Return
            End If
            Dim maxLength = reader.ReadUInt16()
            reader.ReadBytes(5)
            values.Add(New KeyValuePair(Of String, Object)(name, ReadNVarChar(reader, maxLength)))
        End While
        RunBatch(reply, CStr(values(0).Value), values.Skip(2), True)
    End Sub

    ''' <summary>Length-prefixed, or in chunks when the maximum length is 0xFFFF (NVARCHAR(MAX)).</summary>
    Private Function ReadNVarChar(ByVal reader As BinaryReader, ByVal maxLength As Integer) As Object
        If maxLength <> &HFFFF Then
            Dim length = reader.ReadUInt16()
            If length = &HFFFF Then Return DBNull.Value
            Return Encoding.Unicode.GetString(reader.ReadBytes(length))
        End If
        If reader.ReadUInt64() = ULong.MaxValue Then Return DBNull.Value
        Dim text As New MemoryStream
        Do
            Dim chunk = reader.ReadInt32()
            If chunk = 0 Then Exit Do
            text.Write(reader.ReadBytes(chunk), 0, chunk)
        Loop
        Return Encoding.Unicode.GetString(text.ToArray())
    End Function

    ''' <summary>
    ''' Runs each statement of the batch and writes its rows and DONE; an error stops the batch
    ''' with an error message of class 16, which SqlClient raises as SqlException.
    ''' </summary>
    Private Sub RunBatch(ByVal reply As BinaryWriter, ByVal text As String, ByVal values As IEnumerable(Of KeyValuePair(Of String, Object)), ByVal isRpc As Boolean)
        Dim statements = SplitStatements(text)
        Try
            SyncLock m_Database
                For i = 0 To statements.Count - 1
                    Dim result = Execute(statements(i), values)
                    Dim more = isRpc OrElse i < statements.Count - 1
                    ' A statement with columns is a SELECT (0xC1) and counts its rows.
                    Dim isSelect = result.Names.Count > 0
                    If isSelect Then WriteRows(reply, result)
                    WriteDone(reply, If(isRpc, DONEINPROC, DONE), If(more, DONE_MORE, 0S) Or DONE_COUNT,
                              If(isSelect, &HC1S, 0S), If(isSelect, result.Rows.Count, result.RowsAffected))
                Next
            End SyncLock
        Catch ex As SqliteException
            WriteError(reply, ex.Message, If(isRpc, DONEPROC, DONE))
            Return
        End Try
        If isRpc Then
            reply.Write(CByte(&H79))
            reply.Write(0)
            WriteDone(reply, DONEPROC, 0, 0, 0)
        End If
    End Sub

    ''' <summary>Splits on the semicolons that stand outside quoted text.</summary>
    Private Function SplitStatements(ByVal text As String) As List(Of String)
        Dim statements As New List(Of String)
        Dim current As New StringBuilder
        Dim quoted = False
        For Each c In text
            If c = "'"c Then quoted = Not quoted
            If c = ";"c AndAlso Not quoted Then
                statements.Add(current.ToString())
                current.Clear()
            Else
                current.Append(c)
            End If
        Next
        statements.Add(current.ToString())
        Return statements.Where(Function(s) s.Trim() <> "").ToList()
    End Function

    ''' <summary>The T-SQL forms of BririBex's SQL and schema, as SQLite writes them.</summary>
    Private Function Rewrite(ByVal statement As String) As String
        ' The date text is left as it stands, so SQLite stores and compares it as text, whereas
        ' SQL Server converts it to a datetime value.
        statement = Regex.Replace(statement, "CONVERT\s*\(\s*DATETIME\s*,\s*('[^']*')\s*,\s*102\s*\)", "$1", RegexOptions.IgnoreCase)
        statement = Regex.Replace(statement, "scope_identity\s*\(\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase)
        ' INTEGER PRIMARY KEY makes the column SQLite's rowid, which takes one more than the
        ' largest id present and so can reuse the id of the last row if it was deleted, whereas a
        ' SQL Server IDENTITY(1,1) does not reuse values.
        statement = Regex.Replace(statement, "\bINT\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY", RegexOptions.IgnoreCase)
        ' Only TOP written with parentheses at the very start is rewritten, e.g. "SELECT TOP (1) A
        ' FROM t ORDER BY A" becomes "SELECT A FROM t ORDER BY A LIMIT 1"; TOP 1 without
        ' parentheses, which SQL Server accepts, reaches SQLite unchanged.
        Dim top = Regex.Match(statement, "^\s*SELECT\s+TOP\s*\(\s*(\d+)\s*\)", RegexOptions.IgnoreCase)
        If top.Success Then
            statement = "SELECT" & statement.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
        End If
        Return statement
    End Function

    Private Function Execute(ByVal statement As String, ByVal values As IEnumerable(Of KeyValuePair(Of String, Object))) As Result
        Dim result As New Result
        Using command As New SqliteCommand(Rewrite(statement), m_Database)
            If values IsNot Nothing Then
                For Each value In values
                    command.Parameters.AddWithValue(value.Key, value.Value)
                Next
            End If
            Using reader = command.ExecuteReader()
                For i = 0 To reader.FieldCount - 1
                    result.Names.Add(reader.GetName(i))
                    result.Types.Add(Regex.Replace(reader.GetDataTypeName(i).ToLowerInvariant(), "\s*\(.*", ""))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    result.Rows.Add(row)
                End While
                result.RowsAffected = reader.RecordsAffected
            End Using
        End Using
        ' A column with no declared type, such as last_insert_rowid(), takes its type from its values.
        For i = 0 To result.Types.Count - 1
            Select Case result.Types(i)
                Case "int", "integer", "bit", "datetime"
                Case Else
                    ' last_insert_rowid(), which scope_identity() is rewritten to, comes back as
                    ' bigint here, whereas SQL Server sends SCOPE_IDENTITY() as numeric(38,0); any
                    ' other such column goes out as nvarchar, as does every such column of a
                    ' result with no rows.
                    result.Types(i) = If(result.Rows.Count > 0 AndAlso TypeOf result.Rows(0)(i) Is Long, "bigint", "nvarchar")
            End Select
        Next
        Return result
    End Function

    Private Sub WriteRows(ByVal reply As BinaryWriter, ByVal result As Result)
        reply.Write(CByte(&H81))
        reply.Write(CShort(result.Names.Count))
        For i = 0 To result.Names.Count - 1
            reply.Write(0)
            reply.Write(1S)
            Select Case result.Types(i)
                Case "int", "integer"
                    reply.Write(New Byte() {&H26, 4})
                Case "bigint"
                    reply.Write(New Byte() {&H26, 8})
                Case "bit"
                    reply.Write(New Byte() {&H68, 1})
                Case "datetime"
                    reply.Write(New Byte() {&H6F, 8})
                Case Else
                    reply.Write(CByte(&HE7))
                    reply.Write(8000S)
                    reply.Write(m_Collation)
            End Select
            WriteBVarChar(reply, result.Names(i))
        Next

        For Each row In result.Rows
            reply.Write(CByte(&HD1))
            For i = 0 To row.Length - 1
                Dim value = row(i)
                Dim isNull = value Is Nothing OrElse IsDBNull(value)
                Select Case result.Types(i)
                    Case "int", "integer"
                        reply.Write(CByte(If(isNull, 0, 4)))
                        If Not isNull Then reply.Write(Convert.ToInt32(value))
                    Case "bigint"
                        reply.Write(CByte(If(isNull, 0, 8)))
                        If Not isNull Then reply.Write(Convert.ToInt64(value))
                    Case "bit"
                        reply.Write(CByte(If(isNull, 0, 1)))
                        If Not isNull Then reply.Write(Convert.ToBoolean(value))
                    Case "datetime"
                        reply.Write(CByte(If(isNull, 0, 8)))
                        If Not isNull Then
                            ' Days since 1900-01-01, then three-hundredths of a second since midnight.
                            Dim moment = Convert.ToDateTime(value, Globalization.CultureInfo.InvariantCulture)
                            reply.Write((moment.Date - New Date(1900, 1, 1)).Days)
                            reply.Write(CInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3)))
                        End If
                    Case Else
                        If isNull Then
                            reply.Write(&HFFFFUS)
                        Else
                            Dim text = Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                            reply.Write(CUShort(text.Length))
                            reply.Write(text)
                        End If
                End Select
            Next
        Next
    End Sub

    Private Sub WriteError(ByVal reply As BinaryWriter, ByVal message As String, ByVal doneToken As Byte)
        Dim token = NewToken()
        token.Write(50000)
        token.Write(CByte(1))
        token.Write(CByte(16))
        token.Write(CShort(message.Length))
        token.Write(Encoding.Unicode.GetBytes(message))
        WriteBVarChar(token, "SqlServer")
        WriteBVarChar(token, "")
        token.Write(1)
        WriteToken(reply, &HAA, token)
        WriteDone(reply, doneToken, DONE_ERROR, 0, 0)
    End Sub

    Private Sub WriteDone(ByVal reply As BinaryWriter, ByVal token As Byte, ByVal status As Short, ByVal command As Short, ByVal count As Long)
        reply.Write(token)
        reply.Write(status)
        reply.Write(command)
        reply.Write(count)
    End Sub

    Private Function NewToken() As BinaryWriter
        Return New BinaryWriter(New MemoryStream)
    End Function

    ''' <summary>A token whose body is preceded by its length.</summary>
    Private Sub WriteToken(ByVal reply As BinaryWriter, ByVal type As Byte, ByVal body As BinaryWriter)
        Dim data = CType(body.BaseStream, MemoryStream).ToArray()
        reply.Write(type)
        reply.Write(CUShort(data.Length))
        reply.Write(data)
    End Sub

    Private Sub WriteBVarChar(ByVal writer As BinaryWriter, ByVal text As String)
        writer.Write(CByte(text.Length))
        writer.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Module
