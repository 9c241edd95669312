' Stand-in for Microsoft SQL Server: listens on TCP port 1433 of this machine and answers the TDS
' messages that System.Data.SqlClient sends to call a stored procedure: pre-login (no encryption),
' login (the initial catalog picks the database, one SQLite file per catalog, made with Sql/Tables.sql)
' and RPC, which runs Sql/Procedures/<name>.sql with the call's parameters bound by name.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Public Module SqlServer
    Private ReadOnly SqlFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sql")

    ' The one argument is the folder of the database files; the current folder by default.
    Public Sub Main(ByVal args As String())
        Start(If(args.Length > 0, args(0), "."))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub Start(ByVal dataFolder As String)
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Dim accept As New Thread(
            Sub()
                Do
                    Dim client = listener.AcceptTcpClient()
                    Dim session As New Thread(Sub() Serve(client, dataFolder)) With {.IsBackground = True}
                    session.Start()
                Loop
            End Sub) With {.IsBackground = True}
        accept.Start()
    End Sub

    Private Sub Serve(ByVal client As TcpClient, ByVal dataFolder As String)
        Dim db As SqliteConnection = Nothing
        Try
            Dim stream = client.GetStream()
            Dim type As Byte
            Dim message = ReadMessage(stream, type)
            Do While message IsNot Nothing
                ' Only pre-login, login and RPC messages are handled; any other message, such as a
                ' plain SQL batch, gets no reply from this stub, whereas SQL Server runs batches.
                Select Case type
                    Case &H12 ' pre-login: version 15.0.2000, encryption not supported
                        Send(stream, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2})
                    ' The login name and password are never checked here, and a catalog with no
                    ' database file gets a new one; SQL Server instead refuses a login to a
                    ' database it doesn't have.
                    Case &H10 ' login
                        Dim catalog = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), 2 * BitConverter.ToUInt16(message, 70))
                        db = New SqliteConnection("Data Source=" & Path.Combine(dataFolder, catalog & ".db"))
                        db.Open()
                        Using schema As New SqliteCommand(File.ReadAllText(Path.Combine(SqlFolder, "Tables.sql")), db)
                            schema.ExecuteNonQuery()
                        End Using
                        Send(stream, LoginReply(catalog))
                    Case 3 ' RPC
                        Send(stream, RunProcedure(db, message))
                End Select
                message = ReadMessage(stream, type)
            Loop
        Catch ex As Exception
        Finally
            If db IsNot Nothing Then db.Dispose()
            client.Close()
        End Try
    End Sub

    Private Function ReadBytes(ByVal stream As Stream, ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        Do While done < count
            Dim n = stream.Read(buffer, done, count - done)
            If n = 0 Then Return Nothing
            done += n
        Loop
        Return buffer
    End Function

    ' Joins the packets of one message; Nothing when the client has gone.
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Do
            Dim header = ReadBytes(stream, 8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim body = ReadBytes(stream, header(2) * 256 + header(3) - 8)
            If body Is Nothing Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    ' Sends a reply in packets of at most 4096 bytes.
    Private Sub Send(ByVal stream As Stream, ByVal reply As Byte())
        Dim offset = 0
        Dim packet As Byte = 1
        Do
            Dim size = Math.Min(4088, reply.Length - offset)
            Dim last = offset + size = reply.Length
            Dim header As Byte() = {4, CByte(If(last, 1, 0)), CByte((size + 8) \ 256), CByte((size + 8) Mod 256), 0, 0, packet, 0}
            stream.Write(header, 0, 8)
            stream.Write(reply, offset, size)
            offset += size
            packet = CByte((packet + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    Private Sub WriteName(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    ' Writes a token whose body is preceded by its length.
    Private Sub WriteToken(ByVal w As BinaryWriter, ByVal token As Byte, ByVal writeBody As Action(Of BinaryWriter))
        Dim body As New MemoryStream
        writeBody(New BinaryWriter(body))
        w.Write(token)
        w.Write(CUShort(body.Length))
        w.Write(body.ToArray())
    End Sub

    Private Sub WriteDone(ByVal w As BinaryWriter, ByVal token As Byte, ByVal status As UShort, ByVal rows As Long)
        w.Write(token)
        w.Write(status)
        w.Write(CUShort(0))
        w.Write(rows)
    End Sub

    Private Function LoginReply(ByVal catalog As String) As Byte()
        Dim reply As New MemoryStream
        Dim w As New BinaryWriter(reply)
        WriteToken(w, &HAD, Sub(b) ' LOGINACK, TDS 7.4
                                b.Write(New Byte() {1, &H74, 0, 0, 4})
                                WriteName(b, "SqlServer")
                                b.Write(New Byte() {15, 0, 7, &HD0})
                            End Sub)
        WriteToken(w, &HE3, Sub(b) ' ENVCHANGE database
                                b.Write(CByte(1))
                                WriteName(b, catalog)
                                WriteName(b, "")
                            End Sub)
        WriteToken(w, &HE3, Sub(b) ' ENVCHANGE collation SQL_Latin1_General_CP1_CI_AS
                                b.Write(New Byte() {7, 5, 9, 4, &HD0, 0, &H34, 0})
                            End Sub)
        WriteDone(w, &HFD, 0, 0)
        Return reply.ToArray()
    End Function

    ' Runs the procedure that an RPC request names and returns its result set, or its error.
    Private Function RunProcedure(ByVal db As SqliteConnection, ByVal message As Byte()) As Byte()
        Dim reply As New MemoryStream
        Dim w As New BinaryWriter(reply)
        Dim name = ""
        Try
            Dim r As New BinaryReader(New MemoryStream(message))
            r.BaseStream.Position = r.ReadUInt32() ' ALL_HEADERS
            name = Encoding.Unicode.GetString(r.ReadBytes(2 * r.ReadUInt16())).Trim("["c, "]"c)
            r.ReadUInt16() ' option flags
            Dim file = Path.Combine(SqlFolder, "Procedures", name & ".sql")
            If Not IO.File.Exists(file) Then Throw New Exception("Could not find stored procedure '" & name & "'.")
            Using command As New SqliteCommand(IO.File.ReadAllText(file), db)
                Do While r.BaseStream.Position < message.Length
                    Dim parameter = Encoding.Unicode.GetString(r.ReadBytes(2 * r.ReadByte()))
                    r.ReadByte() ' status
                    command.Parameters.AddWithValue(parameter, ReadValue(r))
                Loop
                WriteResult(w, command)
            End Using
        Catch ex As Exception
            ' Every failure is sent as error number 50000, a missing procedure included; SQL
            ' Server reports a missing stored procedure as error 2812.
            WriteToken(w, &HAA, Sub(b) ' ERROR
                                    b.Write(50000)
                                    b.Write(New Byte() {1, 16})
                                    b.Write(CUShort(ex.Message.Length))
                                    b.Write(Encoding.Unicode.GetBytes(ex.Message))
                                    WriteName(b, "SqlServer")
                                    WriteName(b, name)
                                    b.Write(1)
                                End Sub)
            WriteDone(w, &HFE, 2, 0)
        End Try
        Return reply.ToArray()
    End Function

    ' Reads a parameter's type and value: INTN, FLTN and the character types.
    Private Function ReadValue(ByVal r As BinaryReader) As Object
        Dim type = r.ReadByte()
        Select Case type
            Case &H26, &H6D
                r.ReadByte()
                Dim value = r.ReadBytes(r.ReadByte())
                Select Case value.Length
                    Case 0 : Return DBNull.Value
                    Case 4 : Return BitConverter.ToInt32(value, 0)
                    Case Else : Return If(type = &H26, CObj(BitConverter.ToInt64(value, 0)), BitConverter.ToDouble(value, 0))
                End Select
            Case &HE7, &HEF, &HA7, &HAF
                r.ReadBytes(7) ' maximum length, collation
                Dim length = r.ReadUInt16()
                If length = &HFFFF Then Return DBNull.Value
                Dim bytes = r.ReadBytes(length)
                Return If(type > &HB0, Encoding.Unicode.GetString(bytes), Encoding.ASCII.GetString(bytes))
        End Select
        Throw New NotSupportedException("Parameter type 0x" & type.ToString("X2") & " is not supported.")
    End Function

    ' Writes the rows as COLMETADATA and ROW tokens: whole numbers as bigint, other numbers as float,
    ' the rest as nvarchar, each column by its first value that is not null.
    Private Sub WriteResult(ByVal w As BinaryWriter, ByVal command As SqliteCommand)
        Dim rows As New List(Of Object())
        Dim names As New List(Of String)
        Using reader = command.ExecuteReader()
            For i = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
            Next
            Do While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                rows.Add(values)
            Loop
        End Using
        Dim types(names.Count - 1) As Byte
        w.Write(CByte(&H81))
        w.Write(CUShort(names.Count))
        For i = 0 To names.Count - 1
            Dim column = i
            Dim first = rows.Select(Function(row) row(column)).FirstOrDefault(Function(v) v IsNot DBNull.Value)
            types(i) = If(TypeOf first Is Long OrElse TypeOf first Is Integer, &H26, If(TypeOf first Is Double, &H6D, &HE7))
            w.Write(0UI) ' user type
            w.Write(CUShort(1)) ' nullable
            w.Write(types(i))
            If types(i) = &HE7 Then
                w.Write(New Byte() {&H40, &H1F, 9, 4, &HD0, 0, &H34})
            Else
                w.Write(CByte(8))
            End If
            WriteName(w, names(i))
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To names.Count - 1
                If types(i) = &HE7 Then
                    If row(i) Is DBNull.Value Then
                        w.Write(UShort.MaxValue)
                    Else
                        Dim bytes = Encoding.Unicode.GetBytes(row(i).ToString())
                        w.Write(CUShort(bytes.Length))
                        w.Write(bytes)
                    End If
                ElseIf row(i) Is DBNull.Value Then
                    w.Write(CByte(0))
                Else
                    w.Write(CByte(8))
                    If types(i) = &H26 Then w.Write(Convert.ToInt64(row(i))) Else w.Write(Convert.ToDouble(row(i)))
                End If
            Next
        Next
        WriteDone(w, &HFE, &H10, rows.Count)
    End Sub
End Module
