' SQL Server stand-in: not SQL Server, but a small server for the tests and trials of Enlace. It
' speaks the part of TDS 7.4 that System.Data.SqlClient uses (PRELOGIN without encryption, LOGIN7,
' SQL batch, RPC sp_executesql) and hands every statement to SQLite through Mono.Data.Sqlite,
' which does the real work. Each NAME.db file in the data folder is the database NAME, master
' always exists, and sys.databases lists them. It listens on 127.0.0.1 only.
'
'   mono SqlServerStandIn.exe PORT DATAFOLDER

Public Module StandIn

    Sub Main(args As String())
        Start(CInt(args(0)), args(1))
        Console.WriteLine("SQL Server stand-in on 127.0.0.1," & args(0) & ", databases in " & args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Starts listening on 127.0.0.1 and returns the port (a free one for port 0).</summary>
    Public Function Start(port As Integer, folder As String) As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accept As New Thread(Sub()
                                     Do
                                         Dim session As New Session(listener.AcceptTcpClient(), folder)
                                         Dim run As New Thread(AddressOf session.Run) With {.IsBackground = True}
                                         run.Start()
                                     Loop
                                 End Sub) With {.IsBackground = True}
        accept.Start()
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

End Module

''' <summary>One client connection: its TDS messages in, its SQLite database, its answers out.</summary>
Friend Class Session
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly folder As String
    Private ReadOnly out As New MemoryStream
    Private ReadOnly w As New BinaryWriter(out)
    Private packetSize As Integer = 4096
    Private db As SqliteConnection

    Sub New(client As TcpClient, folder As String)
        Me.client = client
        Me.stream = client.GetStream
        Me.folder = folder
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte
                Dim msg = Receive(type)
                Select Case type
                    Case &H12
                        PreLogin()
                    Case &H10
                        If Not Login(msg) Then
                            Send()
                            Exit Do
                        End If
                    Case &H1
                        Dim start = BitConverter.ToInt32(msg, 0)   ' past ALL_HEADERS
                        Execute(Encoding.Unicode.GetString(msg, start, msg.Length - start), New Dictionary(Of String, Object))
                    Case &H3
                        Rpc(msg)
                End Select
                Send()
            Loop
        Catch ex As Exception
            ' the client closed the connection, or sent what this stand-in does not read
        Finally
            client.Close()
            If db IsNot Nothing Then db.Dispose()
        End Try
    End Sub

    ''' <summary>Reads the packets of one message and returns their data.</summary>
    Private Function Receive(ByRef type As Byte) As Byte()
        Dim msg As New MemoryStream
        Dim head(7) As Byte
        Do
            ReadFull(head)
            type = head(0)
            Dim body(head(2) * 256 + head(3) - 9) As Byte
            ReadFull(body)
            msg.Write(body, 0, body.Length)
        Loop Until (head(1) And 1) = 1
        Return msg.ToArray
    End Function

    Private Sub ReadFull(buf As Byte())
        Dim n = 0
        While n < buf.Length
            Dim r = stream.Read(buf, n, buf.Length - n)
            If r = 0 Then Throw New EndOfStreamException
            n += r
        End While
    End Sub

    ''' <summary>Sends what was written as tabular result packets of the agreed size.</summary>
    Private Sub Send()
        Dim data = out.ToArray
        out.SetLength(0)
        Dim pos = 0
        Dim id = 1
        While pos < data.Length
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim head As Byte() = {4, If(pos + n = data.Length, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, id And 255, 0}
            stream.Write(head, 0, 8)
            stream.Write(data, pos, n)
            pos += n
            id += 1
        End While
    End Sub

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION, INSTOPT and MARS at their offsets, then their data: version 15.0.2000,
        ' encryption not supported, the instance accepted, no MARS.
        w.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                            15, 0, 7, &HD0, 0, 0, 2, 0, 0})
    End Sub

    ''' <summary>Opens the database that the login names; a name with no file is refused.</summary>
    Private Function Login(msg As Byte()) As Boolean
        Dim size = BitConverter.ToInt32(msg, 8)
        Dim user = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 40), 2 * BitConverter.ToUInt16(msg, 42))
        Dim name = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), 2 * BitConverter.ToUInt16(msg, 70))
        If name = "" Then name = "master"
        Dim file = Directory.GetFiles(folder, "*.db").FirstOrDefault(Function(f) Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase))
        If file Is Nothing AndAlso Not name.Equals("master", StringComparison.OrdinalIgnoreCase) Then
            [Error](4060, 11, "Cannot open database """ & name & """ requested by the login. The login failed.")
            [Error](18456, 14, "Login failed for user '" & user & "'.")
            Done(2, 0)
            Return False
        End If
        db = New SqliteConnection("Data Source=:memory:")
        db.Open()
        Using cmd = db.CreateCommand
            cmd.CommandText = "ATTACH @file AS dbo; ATTACH ':memory:' AS sys; CREATE TABLE sys.databases (name TEXT COLLATE NOCASE UNIQUE)"
            cmd.Parameters.AddWithValue("@file", If(file, ":memory:"))
            cmd.ExecuteNonQuery()
        End Using
        Token(&HE3, {1}, BVarChar(name), BVarChar("master"))
        Token(&HE3, {7, 5}, Collation, {0})
        Token(&HE3, {4}, BVarChar(size.ToString), BVarChar(packetSize.ToString))
        Token(&HAD, {1, &H74, 0, 0, 4}, BVarChar("SQL Server stand-in"), {15, 0, 7, &HD0})
        Done(0, 0)
        packetSize = size
        Return True
    End Function

    ''' <summary>sp_executesql: the statement, the parameters' declaration, then the parameters.</summary>
    Private Sub Rpc(msg As Byte())
        Dim r As New BinaryReader(New MemoryStream(msg))
        r.ReadBytes(r.ReadInt32 - 4)   ' ALL_HEADERS
        Dim nameLen = r.ReadUInt16
        r.ReadBytes(If(nameLen = &HFFFF, 2, 2 * nameLen))   ' the procedure's id or name
        r.ReadUInt16()   ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name = Encoding.Unicode.GetString(r.ReadBytes(2 * r.ReadByte))
            r.ReadByte()   ' status flags
            values.Add(New KeyValuePair(Of String, Object)(name, Value(r)))
        End While
        Execute(values(0).Value, values.Skip(2).ToDictionary(Function(p) p.Key, Function(p) p.Value))
    End Sub

    ''' <summary>Reads one parameter value: INTN, NVARCHAR, VARCHAR or VARBINARY.</summary>
    Private Shared Function Value(r As BinaryReader) As Object
        Dim type = r.ReadByte
        If type = &H26 Then
            r.ReadByte()
            Select Case r.ReadByte
                Case 1 : Return r.ReadByte
                Case 2 : Return r.ReadInt16
                Case 4 : Return r.ReadInt32
                Case 8 : Return r.ReadInt64
                Case Else : Return DBNull.Value
            End Select
        End If
        Dim max = r.ReadUInt16
        If type <> &HA5 Then r.ReadBytes(5)   ' collation
        Dim bytes As Byte()
        If max = &HFFFF Then
            Dim total = r.ReadUInt64
            If total = ULong.MaxValue Then Return DBNull.Value
            Dim chunks As New MemoryStream
            Dim n = r.ReadInt32
            While n > 0
                chunks.Write(r.ReadBytes(n), 0, n)
                n = r.ReadInt32
            End While
            bytes = chunks.ToArray
        Else
            Dim n = r.ReadUInt16
            If n = &HFFFF Then Return DBNull.Value
            bytes = r.ReadBytes(n)
        End If
        Select Case type
            Case &HE7 : Return Encoding.Unicode.GetString(bytes)
            Case &HA7 : Return Encoding.GetEncoding(1252).GetString(bytes)
            Case &HA5 : Return bytes
        End Select
        Throw New NotSupportedException("TDS type " & type)
    End Function

    ''' <summary>Runs the statement in SQLite and writes its results, or its error.</summary>
    Private Sub Execute(sql As String, params As Dictionary(Of String, Object))
        Try
            Using cmd = db.CreateCommand
                cmd.CommandText = "DELETE FROM sys.databases"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT OR IGNORE INTO sys.databases VALUES (@name)"
                For Each name In {"master"}.Concat(Directory.GetFiles(folder, "*.db").Select(AddressOf Path.GetFileNameWithoutExtension))
                    cmd.Parameters.AddWithValue("@name", name)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                Next
                cmd.CommandText = TSql(sql)
                For Each p In params
                    cmd.Parameters.AddWithValue(p.Key, p.Value)
                Next
                Using rd = cmd.ExecuteReader
                    Do
                        If rd.FieldCount > 0 Then Result(rd)
                    Loop While rd.NextResult
                    Done(&H10, Math.Max(rd.RecordsAffected, 0))
                End Using
            End Using
        Catch ex As Exception
            [Error](50000, 16, ex.Message)
            Done(2, 0)
        End Try
    End Sub

    ''' <summary>What SQLite can't parse of T-SQL: CONVERT(VARCHAR(MAX),x,2), LEFT and RIGHT.</summary>
    Private Shared Function TSql(sql As String) As String
        sql = Regex.Replace(sql, "CONVERT\s*\(\s*VARCHAR\s*\(\s*MAX\s*\)\s*,\s*([^,()]+?)\s*,\s*2\s*\)", "hex($1)", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bLEFT\s*\(([^,()]+),([^,()]+)\)", "substr($1,1,$2)", RegexOptions.IgnoreCase)
        Return Regex.Replace(sql, "\bRIGHT\s*\(([^,()]+),([^,()]+)\)", "substr($1,-($2))", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>COLMETADATA, a ROW for each row and DONE. A column is of the kind of its first
    ''' value that is not NULL: bigint, varbinary(max) or else nvarchar(max).</summary>
    Private Sub Result(rd As SqliteDataReader)
        Dim rows As New List(Of Object())
        While rd.Read
            Dim values(rd.FieldCount - 1) As Object
            rd.GetValues(values)
            rows.Add(values)
        End While
        Dim kinds(rd.FieldCount - 1) As Integer
        w.Write(CByte(&H81))
        w.Write(CUShort(rd.FieldCount))
        For c = 0 To rd.FieldCount - 1
            Dim col = c
            Dim first = rows.Select(Function(v) v(col)).FirstOrDefault(Function(v) Not IsDBNull(v))
            kinds(c) = If(TypeOf first Is Byte(), &HA5, If(TypeOf first Is Long OrElse TypeOf first Is Integer OrElse TypeOf first Is Short, &H26, &HE7))
            w.Write(0)   ' user type
            w.Write(CUShort(1))   ' nullable
            w.Write(CByte(kinds(c)))
            If kinds(c) = &H26 Then w.Write(CByte(8)) Else w.Write(UShort.MaxValue)
            If kinds(c) = &HE7 Then w.Write(Collation)
            w.Write(BVarChar(rd.GetName(c)))
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For c = 0 To row.Length - 1
                If kinds(c) = &H26 Then
                    w.Write(CByte(If(IsDBNull(row(c)), 0, 8)))
                    If Not IsDBNull(row(c)) Then w.Write(Convert.ToInt64(row(c)))
                ElseIf IsDBNull(row(c)) Then
                    w.Write(ULong.MaxValue)
                Else
                    Dim bytes As Byte() = If(kinds(c) = &HA5, row(c), Encoding.Unicode.GetBytes(Convert.ToString(row(c), CultureInfo.InvariantCulture)))
                    w.Write(CLng(bytes.Length))
                    If bytes.Length > 0 Then
                        w.Write(bytes.Length)
                        w.Write(bytes)
                    End If
                    w.Write(0)   ' the chunks' end
                End If
            Next
        Next
        Done(&H11, rows.Count)
    End Sub

    Private Sub [Error](number As Integer, severity As Byte, text As String)
        Token(&HAA, BitConverter.GetBytes(number), {1, severity}, BitConverter.GetBytes(CUShort(text.Length)),
              Encoding.Unicode.GetBytes(text), BVarChar("stand-in"), BVarChar(""), BitConverter.GetBytes(1))
    End Sub

    Private Sub Done(status As Integer, count As Long)
        w.Write(CByte(&HFD))
        w.Write(CUShort(status))
        w.Write(CUShort(0))
        w.Write(count)
    End Sub

    ''' <summary>A token whose parts follow their length in two bytes.</summary>
    Private Sub Token(token As Byte, ParamArray parts()() As Byte)
        Dim body = parts.SelectMany(Function(p) p).ToArray
        w.Write(token)
        w.Write(CUShort(body.Length))
        w.Write(body)
    End Sub

    Private Shared Function BVarChar(text As String) As Byte()
        Return {CByte(text.Length)}.Concat(Encoding.Unicode.GetBytes(text)).ToArray
    End Function

End Class
