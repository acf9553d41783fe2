' Stand-in for SQL Server, which is not packaged for this machine: a plain TDS listener on
' 127.0.0.1 port 1433 that speaks as much of the protocol as System.Data.SqlClient needs and runs
' the SQL it gets on SQLite. Usage: SqlServer.exe schema.sql [database file]; a database file that
' does not exist yet is made from the schema.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Module SqlServer
    Private database As String
    Private ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}

    ' PRELOGIN reply: VERSION, ENCRYPTION (2: not supported, so no TLS), INSTOPT, THREADID and
    ' MARS, each as token, offset and length, then the terminator and the option data.
    Private ReadOnly Prelogin As Byte() = {
        0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
        11, 0, 0, 0, 0, 0, 2, 0, 0, 0, 0, 0, 0}

    Sub Main(ByVal args As String())
        database = If(args.Length > 1, args(1), "prueba2.db")
        If Not File.Exists(database) Then
            Using connection = Open(), command As New SqliteCommand(File.ReadAllText(args(0)), connection)
                command.ExecuteNonQuery()
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:1433, database " & Path.GetFullPath(database))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Function Open() As SqliteConnection
        Dim connection As New SqliteConnection("Data Source=" & database)
        connection.Open()
        Return connection
    End Function

    Private Sub Serve(ByVal client As TcpClient)
        Using stream = client.GetStream(), connection = Open()
            Dim type As Byte, message As Byte() = Nothing
            Do While ReadMessage(stream, type, message)
                ' Only PRELOGIN, LOGIN7, SQL batch and RPC messages are answered; any other type,
                ' such as an attention, is read and dropped with no reply, where SQL Server would
                ' answer it.
                Select Case type
                    Case &H12 : Send(stream, Prelogin)
                    ' Every login is accepted: its user name and password are never read, where
                    ' SQL Server checks them.
                    Case &H10 : Send(stream, LoginReply())
                    Case &H1
                        Dim headers = BitConverter.ToInt32(message, 0)
                        Send(stream, Execute(connection, Encoding.Unicode.GetString(message, headers, message.Length - headers), New List(Of Object)))
                    Case &H3 : Send(stream, Rpc(connection, message))
                End Select
            Loop
        End Using
    End Sub

    ' Joins packets until one has the end-of-message status bit; the reset bit of pooled
    ' connections is ignored.
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte, ByRef message As Byte()) As Boolean
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFull(stream, header) Then Return False
            type = header(0)
            Dim payload(header(2) * 256 + header(3) - 9) As Byte
            If Not ReadFull(stream, payload) Then Return False
            body.Write(payload, 0, payload.Length)
        Loop Until (header(1) And 1) = 1
        message = body.ToArray()
        Return True
    End Function

    Private Function ReadFull(ByVal stream As Stream, ByVal buffer As Byte()) As Boolean
        Dim done = 0
        Do While done < buffer.Length
            Dim count = stream.Read(buffer, done, buffer.Length - done)
            If count = 0 Then Return False
            done += count
        Loop
        Return True
    End Function

    ' Sends a reply as tabular-result packets of at most 4096 bytes, the packet size agreed at login.
    Private Sub Send(ByVal stream As Stream, ByVal reply As Byte())
        Dim offset = 0
        Do
            Dim size = Math.Min(4088, reply.Length - offset)
            Dim header As Byte() = {4, If(offset + size = reply.Length, 1, 0), (size + 8) >> 8, (size + 8) And 255, 0, 0, 1, 0}
            stream.Write(header, 0, 8)
            stream.Write(reply, offset, size)
            offset += size
        Loop Until offset = reply.Length
    End Sub

    ' ENVCHANGE packet size and SQL collation, LOGINACK for TDS 7.4, DONE.
    Private Function LoginReply() As Byte()
        Dim buffer As New MemoryStream(), w As New BinaryWriter(buffer)
        w.Write(CByte(&HE3)) : w.Write(CUShort(19)) : w.Write(CByte(4)) : BVarChar(w, "4096") : BVarChar(w, "4096")
        w.Write(CByte(&HE3)) : w.Write(CUShort(8)) : w.Write(CByte(7)) : w.Write(CByte(5)) : w.Write(Collation) : w.Write(CByte(0))
        w.Write(CByte(&HAD)) : w.Write(CUShort(10 + 2 * "SqlServer".Length)) : w.Write(CByte(1)) : w.Write(New Byte() {&H74, 0, 0, 4})
        BVarChar(w, "SqlServer") : w.Write(New Byte() {11, 0, 0, 0})
        Done(w, 0, 0)
        Return buffer.ToArray()
    End Function

    ' sp_executesql: @stmt, @params, then the statement's own parameters by name.
    Private Function Rpc(ByVal connection As SqliteConnection, ByVal message As Byte()) As Byte()
        Dim r As New BinaryReader(New MemoryStream(message), Encoding.Unicode)
        r.ReadBytes(r.ReadInt32() - 4 + 6)
        Dim names As New List(Of String), values As New List(Of Object)
        Do While r.BaseStream.Position < r.BaseStream.Length
            names.Add(New String(r.ReadChars(r.ReadByte())))
            r.ReadByte()
            Dim type = r.ReadByte()
            ' Only NVARCHAR and FLTN parameters are read; any other type fails the whole call,
            ' where SQL Server accepts all of its types.
            If type = &HE7 Then
                r.ReadBytes(7)
                Dim length = r.ReadUInt16()
                values.Add(If(length = &HFFFF, DBNull.Value, CObj(Encoding.Unicode.GetString(r.ReadBytes(length)))))
            ElseIf type = &H6D Then
                r.ReadByte()
                Dim length = r.ReadByte()
                values.Add(If(length = 8, r.ReadDouble(), If(length = 4, CObj(r.ReadSingle()), DBNull.Value)))
            Else
                Return Failure("Parameter type " & type & " is not supported")
            End If
        Loop
        Dim parameters As New List(Of Object)
        For i = 2 To names.Count - 1
            parameters.Add(New SqliteParameter(names(i), values(i)))
        Next
        Return Execute(connection, values(0), parameters)
    End Function

    ' Runs the statement on SQLite: a result set as COLMETADATA and ROW tokens, then DONE with the
    ' row count; a failure as an ERROR token.
    Private Function Execute(ByVal connection As SqliteConnection, ByVal sql As String, ByVal parameters As List(Of Object)) As Byte()
        Dim buffer As New MemoryStream(), w As New BinaryWriter(buffer)
        Try
            Using command As New SqliteCommand(sql, connection)
                command.Parameters.AddRange(parameters.ToArray())
                Using reader = command.ExecuteReader()
                    Dim rows = reader.RecordsAffected
                    If reader.FieldCount > 0 Then
                        rows = 0
                        Dim kinds = Enumerable.Range(0, reader.FieldCount).Select(Function(i) Kind(reader, i)).ToArray()
                        w.Write(CByte(&H81)) : w.Write(CUShort(reader.FieldCount))
                        For i = 0 To reader.FieldCount - 1
                            w.Write(0) : w.Write(CUShort(1)) : w.Write(kinds(i))
                            If kinds(i) = &HE7 Then w.Write(CUShort(8000)) : w.Write(Collation) Else w.Write(CByte(8))
                            BVarChar(w, reader.GetName(i))
                        Next
                        Do While reader.Read()
                            w.Write(CByte(&HD1))
                            For i = 0 To reader.FieldCount - 1
                                Column(w, kinds(i), reader.GetValue(i))
                            Next
                            rows += 1
                        Loop
                    End If
                    Done(w, &H10, rows)
                End Using
            End Using
        Catch ex As Exception
            Return Failure(ex.Message)
        End Try
        Return buffer.ToArray()
    End Function

    ' FLTN for real numbers, INTN for whole numbers, NVARCHAR for the rest.
    Private Function Kind(ByVal reader As SqliteDataReader, ByVal i As Integer) As Byte
        ' Columns go out as 8-byte INTN, 8-byte FLTN or NVARCHAR, chosen from what SQLite reports
        ' rather than from a declared SQL Server type, so a Boolean column reaches the client as a
        ' bigint.
        Select Case Type.GetTypeCode(reader.GetFieldType(i))
            Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal : Return &H6D
            Case TypeCode.Int64, TypeCode.Int32, TypeCode.Int16, TypeCode.Byte, TypeCode.Boolean : Return &H26
        End Select
        Return &HE7
    End Function

    Private Sub Column(ByVal w As BinaryWriter, ByVal type As Byte, ByVal value As Object)
        If IsDBNull(value) Then
            If type = &HE7 Then w.Write(CUShort(&HFFFF)) Else w.Write(CByte(0))
        ElseIf type = &H6D Then
            w.Write(CByte(8)) : w.Write(Convert.ToDouble(value))
        ElseIf type = &H26 Then
            w.Write(CByte(8)) : w.Write(Convert.ToInt64(value))
        Else
            Dim text = Encoding.Unicode.GetBytes(Convert.ToString(value))
            w.Write(CUShort(text.Length)) : w.Write(text)
        End If
    End Sub

    Private Function Failure(ByVal text As String) As Byte()
        Dim buffer As New MemoryStream(), w As New BinaryWriter(buffer)
        w.Write(CByte(&HAA)) : w.Write(CUShort(16 + 2 * text.Length))
        ' Every failure carries error number 50000 and severity 16, where SQL Server gives each
        ' error its own number.
        w.Write(50000) : w.Write(CByte(1)) : w.Write(CByte(16))
        w.Write(CUShort(text.Length)) : w.Write(Encoding.Unicode.GetBytes(text))
        BVarChar(w, "") : BVarChar(w, "") : w.Write(1)
        Done(w, 2, 0)
        Return buffer.ToArray()
    End Function

    Private Sub Done(ByVal w As BinaryWriter, ByVal status As Integer, ByVal rows As Long)
        w.Write(CByte(&HFD)) : w.Write(CUShort(status)) : w.Write(CUShort(0)) : w.Write(rows)
    End Sub

    Private Sub BVarChar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length)) : w.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Module
