' Stand-in for Microsoft SQL Server, which can't be had on this machine: it lets the page run and be tested here.
' It speaks the part of TDS 7.4 that Mono's SqlClient uses for the page (PRELOGIN without encryption, LOGIN7,
' SQL batches and RPC sp_executesql with nvarchar and datetime parameters) and hands each statement, with its
' parameters bound, to SQLite through Microsoft.Data.Sqlite; a failing statement comes back as an ERROR token.
' At start it builds its database file anew from the given scripts (the schema, then the sample rows).
' Usage: SqlServerStandIn <port> <database file> <script.sql>...
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Microsoft.Data.Sqlite

''' <summary>
''' Main rebuilds the SQLite file from the scripts once, then gives each accepted TCP client a
''' background thread with its own SQLite connection, so clients share only the file. Serve reads
''' one message at a time and answers according to its packet type. SqlBatch and Rpc unpack the
''' statement and its parameters, Execute runs it, and the Write helpers encode the outcome as
''' tokens that Send splits into 4096-byte packets. Message types other than prelogin, login, batch
''' and RPC get no reply here, whereas SQL Server answers them, for example an attention with a DONE
''' token.
''' </summary>
Module Program
    Private Const PacketSize As Integer = 4096
    Private DatabaseConnectionString As String

    Sub Main(args As String())
        File.Delete(args(1))
        DatabaseConnectionString = New SqliteConnectionStringBuilder With {.DataSource = args(1)}.ToString()
        Using database As New SqliteConnection(DatabaseConnectionString)
            database.Open()
            For Each script As String In args.Skip(2)
                Using command As New SqliteCommand(File.ReadAllText(script), database)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{args(0)}, database {args(1)}")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    ' One client connection: each request message gets its response message.
    Private Sub Serve(client As TcpClient)
        Using connection As TcpClient = client, database As New SqliteConnection(DatabaseConnectionString)
            database.Open()
            Dim stream As NetworkStream = connection.GetStream()
            Try
                Do
                    Dim type As Byte
                    Dim message As Byte() = ReadMessage(stream, type)
                    Select Case type
                        Case &H12 : Send(stream, Prelogin())
                        ' Any login is accepted without looking at the user name or password in
                        ' LOGIN7, unlike SQL Server, which checks them.
                        Case &H10 : Send(stream, LoginAck())
                        Case &H1 : Send(stream, SqlBatch(database, message))
                        Case &H3 : Send(stream, Rpc(database, message))
                    End Select
                Loop
            Catch ex As EndOfStreamException
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ' A message is one or more packets: an 8-byte header (type, status with 1 on the last, big-endian length), then data.
    Private Function ReadMessage(stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream()
        Dim header(7) As Byte
        Do
            stream.ReadExactly(header)
            type = header(0)
            Dim data(header(2) * 256 + header(3) - 9) As Byte
            stream.ReadExactly(data)
            message.Write(data)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Sub Send(stream As Stream, response As Byte())
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim length As Integer = Math.Min(PacketSize - 8, response.Length - offset)
            Dim last As Boolean = offset + length = response.Length
            stream.Write({&H4, CByte(If(last, 1, 0)), CByte((length + 8) >> 8), CByte((length + 8) And &HFF), 0, 0, CByte(packetId Mod 256), 0})
            stream.Write(response, offset, length)
            offset += length
            packetId += 1
        Loop Until offset = response.Length
    End Sub

    ' Options VERSION, ENCRYPTION (2: not supported), INSTOPT and MARS, then their data.
    Private Function Prelogin() As Byte()
        Return {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                15, 0, 7, &HD0, 0, 0, 2, 0, 0}
    End Function

    Private Function LoginAck() As Byte()
        Dim response As New MemoryStream()
        Dim writer As New BinaryWriter(response, Encoding.Unicode)
        WriteToken(writer, &HAD, Sub(body)
                                     body.Write(CByte(1))
                                     body.Write(New Byte() {&H74, 0, 0, 4})
                                     WriteBVarChar(body, "Microsoft SQL Server")
                                     body.Write(New Byte() {15, 0, 7, &HD0})
                                 End Sub)
        WriteToken(writer, &HE3, Sub(body) body.Write(New Byte() {7, 5, 9, 4, &HD0, 0, &H34, 0}))
        ' The current database is always reported as PharmacyStore, whatever LOGIN7 asked for,
        ' whereas SQL Server switches to the requested database.
        WriteEnvChange(writer, 1, "PharmacyStore", "master")
        WriteEnvChange(writer, 4, CStr(PacketSize), CStr(PacketSize))
        WriteDone(writer, &HFD, 0, 0)
        Return response.ToArray()
    End Function

    ' ALL_HEADERS, then the statement in UTF-16.
    Private Function SqlBatch(database As SqliteConnection, message As Byte()) As Byte()
        Dim headersLength As Integer = BitConverter.ToInt32(message, 0)
        Return Execute(database, Encoding.Unicode.GetString(message, headersLength, message.Length - headersLength), New List(Of SqliteParameter), False)
    End Function

    ' ALL_HEADERS, the procedure (sp_executesql), option flags, then the parameters: the statement, their declarations, their values.
    Private Function Rpc(database As SqliteConnection, message As Byte()) As Byte()
        Dim reader As New BinaryReader(New MemoryStream(message), Encoding.Unicode)
        reader.ReadBytes(reader.ReadInt32() - 4)
        Dim nameLength As Integer = reader.ReadUInt16()
        ' The procedure name or id is read and dropped, so every RPC runs as sp_executesql,
        ' whereas SQL Server would run the named procedure.
        If nameLength = &HFFFF Then reader.ReadUInt16() Else reader.ReadBytes(nameLength * 2)
        reader.ReadUInt16()
        Dim parameters As New List(Of SqliteParameter)
        Try
            Do While reader.BaseStream.Position < message.Length
                Dim name As String = Encoding.Unicode.GetString(reader.ReadBytes(reader.ReadByte() * 2))
                reader.ReadByte()
                parameters.Add(New SqliteParameter(name, If(ReadValue(reader), DBNull.Value)))
            Loop
        Catch ex As NotSupportedException
            Return Failure(ex.Message, True)
        End Try
        Return Execute(database, CStr(parameters(0).Value), parameters.Skip(2).ToList(), True)
    End Function

    ' TYPE_INFO and value of the parameter types the page sends: (n)(var)char and datetime.
    Private Function ReadValue(reader As BinaryReader) As Object
        Dim type As Byte = reader.ReadByte()
        Select Case type
            Case &HE7, &HEF, &HA7, &HAF
                reader.ReadUInt16()
                reader.ReadBytes(5)
                Dim length As Integer = reader.ReadUInt16()
                If length = &HFFFF Then Return Nothing
                Dim bytes As Byte() = reader.ReadBytes(length)
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(bytes), Encoding.Latin1.GetString(bytes))
            Case &H6F
                reader.ReadByte()
                If reader.ReadByte() = 0 Then Return Nothing
                Dim days As Integer = reader.ReadInt32()
                Return New Date(1900, 1, 1).AddDays(days).AddTicks(reader.ReadUInt32() * 100000L \ 3)
            Case Else
                Throw New NotSupportedException($"parameter type 0x{type:X2}")
        End Select
    End Function

    ' Runs the statement on SQLite: its rows as COLMETADATA and ROW tokens, then DONE with the row count.
    Private Function Execute(database As SqliteConnection, statement As String, parameters As List(Of SqliteParameter), rpc As Boolean) As Byte()
        Dim response As New MemoryStream()
        Dim writer As New BinaryWriter(response, Encoding.Unicode)
        Dim doneToken As Byte = If(rpc, &HFFUS, &HFDUS)
        Try
            Using command As New SqliteCommand(statement, database)
                command.Parameters.AddRange(parameters)
                ' Only the first result set is read and sent back, whereas SQL Server returns one
                ' result set for each statement of a batch.
                Using reader As SqliteDataReader = command.ExecuteReader()
                    If reader.FieldCount = 0 Then
                        WriteDone(writer, doneToken, &H10, reader.RecordsAffected)
                    Else
                        Dim rows As New List(Of Object())
                        Do While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            reader.GetValues(values)
                            rows.Add(values)
                        Loop
                        WriteRows(writer, reader, rows)
                        WriteDone(writer, doneToken, &H10, rows.Count, &HC1)
                    End If
                End Using
            End Using
        Catch ex As SqliteException
            Return Failure(ex.Message, rpc)
        End Try
        If rpc Then WriteDone(writer, &HFE, 0, 0)
        Return response.ToArray()
    End Function

    ' A failed request: ERROR, then DONE with its error bit.
    Private Function Failure(message As String, rpc As Boolean) As Byte()
        Dim response As New MemoryStream()
        Dim writer As New BinaryWriter(response, Encoding.Unicode)
        WriteToken(writer, &HAA, Sub(body)
                                     ' Every failure carries number 50000 and severity 16, not the
                                     ' number and severity SQL Server would give for that error.
                                     body.Write(50000)
                                     body.Write(CByte(1))
                                     body.Write(CByte(16))
                                     body.Write(CUShort(message.Length))
                                     body.Write(Encoding.Unicode.GetBytes(message))
                                     WriteBVarChar(body, "SqlServerStandIn")
                                     WriteBVarChar(body, "")
                                     body.Write(1)
                                 End Sub)
        WriteDone(writer, If(rpc, &HFFUS, &HFDUS), &H2, 0)
        If rpc Then WriteDone(writer, &HFE, 0, 0)
        Return response.ToArray()
    End Function

    ' Each column is sent as bigint when all its values are integers, as float when all are numbers, else as nvarchar.
    Private Sub WriteRows(writer As BinaryWriter, reader As SqliteDataReader, rows As List(Of Object()))
        Dim types(reader.FieldCount - 1) As Byte
        writer.Write(CByte(&H81))
        writer.Write(CUShort(reader.FieldCount))
        For column As Integer = 0 To reader.FieldCount - 1
            Dim index As Integer = column
            Dim values As IEnumerable(Of Object) = rows.Select(Function(row) row(index)).Where(Function(value) Not TypeOf value Is DBNull)
            types(column) = If(values.All(Function(value) TypeOf value Is Long), &H26,
                            If(values.All(Function(value) TypeOf value Is Long OrElse TypeOf value Is Double), &H6D, &HE7))
            writer.Write(0)
            writer.Write(CUShort(1))
            writer.Write(types(column))
            If types(column) = &HE7 Then
                writer.Write(CUShort(8000))
                writer.Write(New Byte() {9, 4, &HD0, 0, &H34})
            Else
                writer.Write(CByte(8))
            End If
            WriteBVarChar(writer, reader.GetName(column))
        Next
        For Each row As Object() In rows
            writer.Write(CByte(&HD1))
            For column As Integer = 0 To row.Length - 1
                Dim value As Object = row(column)
                If TypeOf value Is DBNull Then
                    If types(column) = &HE7 Then writer.Write(&HFFFFUS) Else writer.Write(CByte(0))
                ElseIf types(column) = &HE7 Then
                    Dim text As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                    writer.Write(CUShort(text.Length))
                    writer.Write(text)
                Else
                    writer.Write(CByte(8))
                    If types(column) = &H26 Then writer.Write(CLng(value)) Else writer.Write(CDbl(value))
                End If
            Next
        Next
    End Sub

    Private Sub WriteDone(writer As BinaryWriter, token As Byte, status As Integer, rowCount As Long, Optional command As Integer = 0)
        writer.Write(token)
        writer.Write(CUShort(status))
        writer.Write(CUShort(command))
        writer.Write(Math.Max(rowCount, 0))
    End Sub

    ' ENVCHANGE of the database (1) or the packet size (4): its new and old value.
    Private Sub WriteEnvChange(writer As BinaryWriter, type As Byte, newValue As String, oldValue As String)
        WriteToken(writer, &HE3, Sub(body)
                                     body.Write(type)
                                     WriteBVarChar(body, newValue)
                                     WriteBVarChar(body, oldValue)
                                 End Sub)
    End Sub

    ' A token whose body follows its 2-byte length.
    Private Sub WriteToken(writer As BinaryWriter, token As Byte, write As Action(Of BinaryWriter))
        Dim body As New MemoryStream()
        write(New BinaryWriter(body, Encoding.Unicode))
        writer.Write(token)
        writer.Write(CUShort(body.Length))
        writer.Write(body.ToArray())
    End Sub

    Private Sub WriteBVarChar(writer As BinaryWriter, text As String)
        writer.Write(CByte(text.Length))
        writer.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Module
