' Stand-in for SQL Server, used because SQL Server can't run here: a small TDS server on 127.0.0.1
' that answers what System.Data.SqlClient sends for GPSLib's DBHelper (PRELOGIN without
' encryption, LOGIN7, SQL batches, and the transaction manager requests behind BeginTransaction,
' Commit and Rollback) and hands each batch on to SQLite through Mono.Data.Sqlite.
' Usage: mono SqlServer.exe <port> [SQLite database file, default SqlServer.db]
Public Class TdsServer
    Private Const PacketSize As Integer = 4096
    ' Column kinds sent for a result column, from narrowest to widest.
    Private Const KNone As Integer = 0, KInt As Integer = 1, KBigInt As Integer = 2, KFloat As Integer = 3, KText As Integer = 4
    ' DONE status bits.
    Private Const DoneMore As Integer = &H1, DoneError As Integer = &H2, DoneCount As Integer = &H10
    ' SQL_Latin1_General_CP1_CI_AS, sent with each text column.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly Listener As TcpListener
    Private ReadOnly DbFile As String

    ''' <summary>
    ''' Port 0 takes a free port; Port tells which once started.
    ''' </summary>
    Public Sub New(ByVal port As Integer, ByVal databaseFile As String)
        Listener = New TcpListener(IPAddress.Loopback, port)
        DbFile = Path.GetFullPath(databaseFile)
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return CType(Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Shared Sub Main(ByVal args() As String)
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: mono SqlServer.exe <port> [SQLite database file]")
            Environment.Exit(2)
        End If
        Dim server As New TdsServer(CInt(args(0)), If(args.Length > 1, args(1), "SqlServer.db"))
        server.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:" & server.Port & ", database " & server.DbFile)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub Start()
        Listener.Start()
        Dim acceptor As New Thread(AddressOf AcceptClients) With {.IsBackground = True}
        acceptor.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Stop()
    End Sub

    Private Sub AcceptClients()
        Do
            Dim client As TcpClient
            Try
                client = Listener.AcceptTcpClient()
            Catch ex As Exception
                Return ' stopped
            End Try
            Dim worker As New Thread(AddressOf Serve) With {.IsBackground = True}
            worker.Start(client)
        Loop
    End Sub

    ' One SQLite connection for each client connection, so that each has its own transaction.
    Private Sub Serve(ByVal state As Object)
        Dim tranId As Long = 0
        Using client As TcpClient = CType(state, TcpClient)
            Using db As New SqliteConnection("Data Source=" & DbFile)
                db.Open()
                Dim net As NetworkStream = client.GetStream()
                Try
                    Do
                        Dim type As Byte
                        Dim msg As Byte() = ReadMessage(net, type)
                        If msg Is Nothing Then Exit Do
                        Dim w As New TdsWriter
                        Select Case type
                            Case &H12 : PreLogin(w)
                            Case &H10 : Login(w)
                            Case &H1 : Batch(db, msg, w)
                            Case &HE : TransactionRequest(db, msg, w, tranId)
                            ' Request types outside these four fail here, including the RPC
                            ' requests that SqlClient sends for commands with parameters or for
                            ' stored procedures, which SQL Server runs.
                            Case Else : ErrorDone(w, "TDS request type " & type & " is not supported by the stand-in")
                        End Select
                        w.Send(net)
                    Loop
                Catch ex As IOException
                    ' the client went away
                End Try
            End Using
        End Using
    End Sub

    ' A message is one or more packets; the last has the EOM bit in its status.
    Private Shared Function ReadMessage(ByVal net As Stream, ByRef type As Byte) As Byte()
        Dim msg As New MemoryStream
        Do
            Dim head As Byte() = ReadExactly(net, 8)
            If head Is Nothing Then Return Nothing
            type = head(0)
            Dim body As Byte() = ReadExactly(net, (CInt(head(2)) << 8 Or head(3)) - 8)
            If body Is Nothing Then Return Nothing
            msg.Write(body, 0, body.Length)
            If (head(1) And 1) <> 0 Then Return msg.ToArray()
        Loop
    End Function

    Private Shared Function ReadExactly(ByVal net As Stream, ByVal count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = net.Read(buf, got, count - got)
            If n <= 0 Then Return Nothing
            got += n
        End While
        Return buf
    End Function

    ' Options VERSION, ENCRYPTION (2: not supported), INSTOPT and MARS (off), then the terminator.
    Private Shared Sub PreLogin(ByVal w As TdsWriter)
        Dim ids As Byte() = {0, 1, 2, 4}
        Dim data As Byte()() = {New Byte() {11, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim offset As Integer = ids.Length * 5 + 1
        For i As Integer = 0 To ids.Length - 1
            w.U8(ids(i)) : w.U16BE(offset) : w.U16BE(data(i).Length)
            offset += data(i).Length
        Next
        w.U8(&HFF)
        For Each d As Byte() In data
            w.Bytes(d)
        Next
    End Sub

    ' Any user, password and database are taken; the packet size is set to the one this server sends.
    Private Shared Sub Login(ByVal w As TdsWriter)
        w.EnvChange(4, TdsWriter.BVarChar(CStr(PacketSize)), TdsWriter.BVarChar(CStr(PacketSize)))
        Dim ack As New TdsWriter
        ack.U8(1) ' SQL_TSQL
        ack.Bytes({&H74, 0, 0, &H4}) ' TDS 7.4
        ack.Bytes(TdsWriter.BVarChar("SQL Server stand-in"))
        ack.Bytes({11, 0, 0, 0})
        w.U8(&HAD) : w.U16(ack.Length) : w.Bytes(ack.ToArray())
        w.Done(0, 0)
    End Sub

    ' SQL batch: ALL_HEADERS, then the text in UTF-16.
    Private Shared Sub Batch(ByVal db As SqliteConnection, ByVal msg As Byte(), ByVal w As TdsWriter)
        Dim headers As Integer = BitConverter.ToInt32(msg, 0)
        Dim sql As String = Encoding.Unicode.GetString(msg, headers, msg.Length - headers)
        Try
            Using cmd As New SqliteCommand(sql, db), reader As SqliteDataReader = cmd.ExecuteReader()
                Do
                    If reader.FieldCount > 0 Then ResultSet(reader, w)
                Loop While reader.NextResult()
                Dim count As Integer = reader.RecordsAffected
                w.Done(If(count >= 0, DoneCount, 0), Math.Max(count, 0))
            End Using
        Catch ex As Exception
            ErrorDone(w, ex.Message)
        End Try
    End Sub

    ' Rows are read first: a column's type is the widest of its values (int, bigint, float, text),
    ' or the declared type when it holds only nulls.
    Private Shared Sub ResultSet(ByVal reader As SqliteDataReader, ByVal w As TdsWriter)
        Dim n As Integer = reader.FieldCount
        Dim kinds(n - 1) As Integer
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim values(n - 1) As Object
            reader.GetValues(values)
            rows.Add(values)
            For i As Integer = 0 To n - 1
                kinds(i) = Math.Max(kinds(i), KindOf(values(i).GetType()))
            Next
        End While
        w.U8(&H81) : w.U16(n) ' COLMETADATA
        For i As Integer = 0 To n - 1
            If kinds(i) = KNone Then kinds(i) = KindOf(reader.GetFieldType(i))
            If kinds(i) = KNone Then kinds(i) = KText
            w.I32(0) : w.U16(1) ' user type, flags: nullable
            Select Case kinds(i)
                Case KInt, KBigInt : w.U8(&H26) : w.U8(If(kinds(i) = KInt, 4, 8)) ' INTN
                Case KFloat : w.U8(&H6D) : w.U8(8) ' FLTN
                Case Else : w.U8(&HE7) : w.U16(&HFFFF) : w.Bytes(Collation) ' NVARCHAR(MAX)
            End Select
            w.Bytes(TdsWriter.BVarChar(reader.GetName(i)))
        Next
        For Each values As Object() In rows
            w.U8(&HD1) ' ROW
            For i As Integer = 0 To n - 1
                Dim v As Object = values(i)
                Select Case kinds(i)
                    Case KInt, KBigInt, KFloat
                        If IsDBNull(v) Then
                            w.U8(0)
                        ElseIf kinds(i) = KInt Then
                            w.U8(4) : w.I32(Convert.ToInt32(v))
                        ElseIf kinds(i) = KBigInt Then
                            w.U8(8) : w.I64(Convert.ToInt64(v))
                        Else
                            w.U8(8) : w.F64(Convert.ToDouble(v))
                        End If
                    Case Else ' PLP: total length, one chunk, terminator
                        If IsDBNull(v) Then
                            w.I64(-1)
                        Else
                            Dim text As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                            w.I64(text.Length)
                            If text.Length > 0 Then w.I32(text.Length) : w.Bytes(text)
                            w.I32(0)
                        End If
                End Select
            Next
        Next
        w.Done(DoneMore Or DoneCount, rows.Count)
    End Sub

    Private Shared Function KindOf(ByVal t As Type) As Integer
        If t Is Nothing OrElse t Is GetType(DBNull) Then Return KNone
        Select Case Type.GetTypeCode(t)
            ' Boolean goes out as a 4-byte int, Decimal as float, and dates or anything else as
            ' text. So the client reads a bit column as Int32, a decimal column as Double and a
            ' datetime column as String. SQL Server instead sends each column's declared type.
            Case TypeCode.Boolean, TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32
                Return KInt
            Case TypeCode.UInt32, TypeCode.Int64
                Return KBigInt
            Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                Return KFloat
            Case Else
                Return KText
        End Select
    End Function

    ' Transaction manager request: ALL_HEADERS, then the request type.
    Private Shared Sub TransactionRequest(ByVal db As SqliteConnection, ByVal msg As Byte(), ByVal w As TdsWriter, ByRef tranId As Long)
        Dim request As Integer = BitConverter.ToUInt16(msg, BitConverter.ToInt32(msg, 0))
        Try
            Select Case request
                ' The isolation level carried in the begin request is ignored here, whereas SQL
                ' Server applies it to the new transaction.
                Case 5 ' TM_BEGIN_XACT
                    Execute(db, "BEGIN")
                    tranId += 1
                    w.EnvChange(8, TdsWriter.BVarByte(BitConverter.GetBytes(tranId)), TdsWriter.BVarByte({}))
                Case 7, 8 ' TM_COMMIT_XACT, TM_ROLLBACK_XACT
                    Execute(db, If(request = 7, "COMMIT", "ROLLBACK"))
                    w.EnvChange(If(request = 7, 9, 10), TdsWriter.BVarByte({}), TdsWriter.BVarByte(BitConverter.GetBytes(tranId)))
                Case Else
                    ' Save points, as requested by SqlTransaction.Save, end in an error in this
                    ' stub, while SQL Server supports them.
                    Throw New NotSupportedException("Transaction manager request " & request & " is not supported by the stand-in")
            End Select
            w.Done(0, 0)
        Catch ex As Exception
            ErrorDone(w, ex.Message)
        End Try
    End Sub

    Private Shared Sub Execute(ByVal db As SqliteConnection, ByVal sql As String)
        Using cmd As New SqliteCommand(sql, db)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' ERROR token (number 50000, class 16, so the client throws a SqlException), then DONE with the error bit.
    Private Shared Sub ErrorDone(ByVal w As TdsWriter, ByVal message As String)
        Dim e As New TdsWriter
        ' Every failure is reported with number 50000, state 1 and class 16. SQL Server reports
        ' the engine's own error number, so code that tests SqlException.Number for a specific
        ' error, such as a duplicate key, never matches here.
        e.I32(50000) : e.U8(1) : e.U8(16)
        Dim text As String = Left(message, 4000)
        e.U16(text.Length) : e.Bytes(Encoding.Unicode.GetBytes(text))
        e.Bytes(TdsWriter.BVarChar("SqlServer")) : e.Bytes(TdsWriter.BVarChar("")) : e.I32(1)
        w.U8(&HAA) : w.U16(e.Length) : w.Bytes(e.ToArray())
        w.Done(DoneError, 0)
    End Sub

    ' Little-endian writer of one response, sent as packets of type 4 (tabular result).
    Private Class TdsWriter
        Private ReadOnly Buffer As New MemoryStream

        Public ReadOnly Property Length() As Integer
            Get
                Return CInt(Buffer.Length)
            End Get
        End Property

        Public Function ToArray() As Byte()
            Return Buffer.ToArray()
        End Function

        Public Sub Bytes(ByVal b As Byte())
            Buffer.Write(b, 0, b.Length)
        End Sub

        Public Sub U8(ByVal v As Integer)
            Buffer.WriteByte(CByte(v And &HFF))
        End Sub

        Public Sub U16(ByVal v As Integer)
            Bytes(BitConverter.GetBytes(CUShort(v And &HFFFF)))
        End Sub

        Public Sub U16BE(ByVal v As Integer)
            U8(v >> 8) : U8(v)
        End Sub

        Public Sub I32(ByVal v As Integer)
            Bytes(BitConverter.GetBytes(v))
        End Sub

        Public Sub I64(ByVal v As Long)
            Bytes(BitConverter.GetBytes(v))
        End Sub

        Public Sub F64(ByVal v As Double)
            Bytes(BitConverter.GetBytes(v))
        End Sub

        Public Sub EnvChange(ByVal type As Integer, ByVal newValue As Byte(), ByVal oldValue As Byte())
            U8(&HE3) : U16(1 + newValue.Length + oldValue.Length) : U8(type)
            Bytes(newValue) : Bytes(oldValue)
        End Sub

        Public Sub Done(ByVal status As Integer, ByVal count As Long)
            U8(&HFD) : U16(status) : U16(0) : I64(count)
        End Sub

        Public Shared Function BVarChar(ByVal s As String) As Byte()
            s = Left(s, 255)
            Dim b As Byte() = Encoding.Unicode.GetBytes(s)
            Dim r(b.Length) As Byte
            r(0) = CByte(s.Length)
            b.CopyTo(r, 1)
            Return r
        End Function

        Public Shared Function BVarByte(ByVal b As Byte()) As Byte()
            Dim r(b.Length) As Byte
            r(0) = CByte(b.Length)
            b.CopyTo(r, 1)
            Return r
        End Function

        Public Sub Send(ByVal net As Stream)
            Dim data As Byte() = Buffer.ToArray()
            Dim offset As Integer = 0, id As Integer = 1
            Do
                Dim size As Integer = Math.Min(PacketSize - 8, data.Length - offset)
                Dim last As Boolean = (offset + size = data.Length)
                Dim head As Byte() = {4, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, 0, CByte(id And &HFF), 0}
                net.Write(head, 0, head.Length)
                net.Write(data, offset, size)
                offset += size : id += 1
            Loop Until offset = data.Length
        End Sub
    End Class
End Class
