' Stands in for Microsoft SQL Server: one client connection speaking TDS 7.4 as System.Data.SqlClient does
' (prelogin without encryption, login, SQL batches, sp_executesql RPCs, transaction manager requests).
Partial Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private packetSize As Integer = 4096
    Private conn As SqliteConnection
    Private txn As SqliteTransaction
    Private txnId As Long
    Private reset As Boolean
    Private ms As New MemoryStream()
    Private w As New BinaryWriter(ms, Encoding.Unicode)

    Sub New(c As TcpClient)
        client = c
        net = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Integer
                Dim msg = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                ' On a reset-connection request the only session state cleared is an open
                ' transaction. SQL Server's connection reset also restores SET options and drops
                ' temporary objects, which this stub does not.
                If reset AndAlso txn IsNot Nothing Then txn.Rollback() : txn = Nothing
                Dim r As New BinaryReader(New MemoryStream(msg), Encoding.Unicode)
                Select Case type
                    Case &H12 : PreLogin()
                    ' The login is accepted whenever the requested database file exists. User name
                    ' and password are never read, unlike SQL Server, which authenticates the
                    ' login.
                    Case &H10 : If Not Login(msg) Then Send() : Exit Do
                    Case 1 : SkipHeaders(r) : Batch(Encoding.Unicode.GetString(r.ReadBytes(msg.Length)), Nothing, False)
                    Case 3 : SkipHeaders(r) : Rpc(r)
                    Case 14 : SkipHeaders(r) : TransactionRequest(r)
                    Case 6 : Done(&HFD, &H20, 0, 0)
                End Select
                Send()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.WriteLine("session error: " & ex.ToString())
        End Try
        If conn IsNot Nothing Then conn.Dispose()
        client.Close()
    End Sub

    ' Reads packets up to the one marked end-of-message; Nothing when the client has gone.
    Private Function ReadMessage(ByRef type As Integer) As Byte()
        Dim all As New MemoryStream()
        Dim head(7) As Byte
        Do
            If Not ReadFull(head) Then Return Nothing
            type = head(0)
            If all.Length = 0 Then reset = (head(1) And 8) = 8
            Dim body(head(2) * 256 + head(3) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            all.Write(body, 0, body.Length)
            If (head(1) And 1) = 1 Then Return all.ToArray()
        Loop
    End Function

    Private Function ReadFull(buf As Byte()) As Boolean
        Dim n = 0
        While n < buf.Length
            Dim k = net.Read(buf, n, buf.Length - n)
            If k <= 0 Then Return False
            n += k
        End While
        Return True
    End Function

    ' Sends what the tokens wrote as tabular-result packets of the negotiated size.
    Private Sub Send()
        w.Flush()
        Dim data = ms.ToArray()
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim pkt(n + 7) As Byte
            pkt(0) = 4
            pkt(1) = If(pos + n >= data.Length, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And 255)
            pkt(5) = 51 : pkt(6) = CByte(id And 255)
            Array.Copy(data, pos, pkt, 8, n)
            net.Write(pkt, 0, pkt.Length)
            pos += n : id += 1
        Loop While pos < data.Length
        ms.SetLength(0)
    End Sub

    Private Sub SkipHeaders(r As BinaryReader)
        Dim total = r.ReadInt32()
        r.ReadBytes(total - 4)
    End Sub

    Private Sub PreLogin()
        ' VERSION 11.0, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT = 0, THREADID (empty), MARS = 0
        Dim opts = {New Byte() {0, 6}, New Byte() {1, 1}, New Byte() {2, 1}, New Byte() {3, 0}, New Byte() {4, 1}}
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            w.Write(o(0)) : w.Write(CByte(offset >> 8)) : w.Write(CByte(offset And 255)) : w.Write(CByte(0)) : w.Write(o(1))
            offset += o(1)
        Next
        w.Write(CByte(&HFF))
        w.Write(New Byte() {11, 0, 0, 0, 0, 0, 2, 0, 0})
    End Sub

    Private Function Login(msg As Byte()) As Boolean
        Dim size = BitConverter.ToInt32(msg, 8)
        Dim dbOff = BitConverter.ToUInt16(msg, 68), dbLen = BitConverter.ToUInt16(msg, 70)
        Dim db = Encoding.Unicode.GetString(msg, dbOff, dbLen * 2)
        If db = "" Then db = "master"
        Dim file = DatabasePath(db)
        If file Is Nothing Then
            ErrorToken(4060, 11, "Cannot open database """ & db & """ requested by the login. The login failed.")
            Done(&HFD, 2, 0, 0)
            Return False
        End If
        conn = New SqliteConnection("Data Source=" & file & ";Version=3")
        conn.Open()
        If size >= 512 AndAlso size <= 32767 Then packetSize = size
        EnvChange(1, Bytes(db), Bytes("master"))
        EnvChange(7, New Byte() {9, 4, &HD0, 0, &H34}, New Byte() {})
        EnvChange(4, Bytes(packetSize.ToString()), Bytes("4096"))
        Dim ack As New MemoryStream()
        Dim a As New BinaryWriter(ack, Encoding.Unicode)
        a.Write(CByte(1)) : a.Write(New Byte() {&H74, 0, 0, 4})
        BVarChar(a, "Microsoft SQL Server")
        a.Write(New Byte() {11, 0, 11, &HB8})
        Token(&HAD, ack.ToArray())
        Done(&HFD, 0, 0, 0)
        Return True
    End Function

    ' TM_BEGIN_XACT (5), TM_COMMIT_XACT (7), TM_ROLLBACK_XACT (8) on the SQLite connection.
    Private Sub TransactionRequest(r As BinaryReader)
        Dim kind = r.ReadUInt16()
        Dim descriptor = BitConverter.GetBytes(txnId)
        Try
            ' Only begin, commit and rollback do anything. Other transaction manager requests,
            ' such as a savepoint, get a plain DONE and no effect, and isolation levels and
            ' transaction names sent with a begin are ignored.
            If kind = 5 Then
                txn = conn.BeginTransaction()
                txnId += 1
                EnvChange(8, BitConverter.GetBytes(txnId), New Byte() {})
            ElseIf kind = 7 OrElse kind = 8 Then
                If kind = 7 Then txn.Commit() Else txn.Rollback()
                txn = Nothing
                EnvChange(If(kind = 7, 9, 10), New Byte() {}, descriptor)
            End If
            Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            ErrorToken(50000, 16, ex.Message)
            Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    ' An RPC: sp_executesql (procedure id 10 or by name) with its statement, declarations and values.
    Private Sub Rpc(r As BinaryReader)
        Dim nameLen = r.ReadUInt16()
        Dim proc = If(nameLen = &HFFFF, "#" & r.ReadUInt16(), New String(r.ReadChars(nameLen)))
        r.ReadUInt16()
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name = New String(r.ReadChars(r.ReadByte()))
            r.ReadByte()
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        ' Only sp_executesql is supported. Any other procedure, including system procedures that
        ' exist on SQL Server, gets error 2812 here.
        If proc <> "#10" AndAlso Not proc.ToLower().EndsWith("sp_executesql") Then
            ErrorToken(2812, 16, "Could not find stored procedure '" & proc & "'.")
            Done(&HFE, 2, 0, 0)
            Return
        End If
        Batch(CStr(values(0).Value), values.Skip(2).ToList(), True)
    End Sub

    ' A parameter's TYPE_INFO and value, as a value SQLite binds.
    Private Function ReadValue(r As BinaryReader) As Object
        Dim t = r.ReadByte()
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F ' INTN, BITN, FLTN, MONEYN, DATETIMN
                r.ReadByte()
                Dim n = r.ReadByte()
                If n = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26 : Return If(n = 1, r.ReadByte(), If(n = 2, r.ReadInt16(), If(n = 4, CLng(r.ReadInt32()), r.ReadInt64())))
                    Case &H68 : Return CLng(r.ReadByte())
                    Case &H6D : Return If(n = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                    Case &H6E
                        If n = 4 Then Return r.ReadInt32() / 10000.0
                        Dim hi As Long = r.ReadInt32()
                        Return ((hi << 32) Or r.ReadUInt32()) / 10000.0
                    Case Else
                        If n = 4 Then Return DateText(#1/1/1900#.AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16()))
                        Dim days = r.ReadInt32()
                        Return DateText(#1/1/1900#.AddDays(days).AddMilliseconds(Math.Round(r.ReadUInt32() / 0.3)))
                End Select
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte(), n = r.ReadByte()
                If n = 0 Then Return DBNull.Value
                Dim positive = r.ReadByte() = 1
                Dim b = r.ReadBytes(n - 1)
                ReDim Preserve b(15)
                Dim d As New Decimal(BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 4), BitConverter.ToInt32(b, 8), Not positive, scale)
                ' Decimal and numeric parameters are bound as Double, so digits beyond Double's
                ' precision are lost before SQLite sees the value, unlike SQL Server, which keeps
                ' the exact decimal.
                Return CDbl(d)
            Case &H28, &H2A ' DATEN, DATETIME2N
                Dim scale = If(t = &H2A, r.ReadByte(), 0)
                Dim n = r.ReadByte()
                If n = 0 Then Return DBNull.Value
                Dim b = r.ReadBytes(n)
                Dim ticks As Long = 0
                For i = n - 4 To 0 Step -1
                    ticks = ticks * 256 + b(i)
                Next
                For i = scale To 6
                    ticks *= 10
                Next
                Return DateText(New DateTime(0).AddDays(b(n - 3) + b(n - 2) * 256 + b(n - 1) * 65536).AddTicks(If(t = &H2A, ticks, 0)))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR, NCHAR, VARCHAR, CHAR, VARBINARY, BINARY
                Dim max = r.ReadUInt16()
                If t <> &HA5 AndAlso t <> &HAD Then r.ReadBytes(5)
                Dim data As Byte()
                If max = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim n = r.ReadUInt16()
                    data = If(n = &HFFFF, Nothing, r.ReadBytes(n))
                End If
                Return Decode(t, data)
            Case &H63, &H23, &H22 ' NTEXT, TEXT, IMAGE
                r.ReadInt32()
                If t <> &H22 Then r.ReadBytes(5)
                Dim n = r.ReadInt32()
                Return Decode(t, If(n = -1, Nothing, r.ReadBytes(n)))
        End Select
        ' An unsupported parameter type ends the whole connection through the general catch in
        ' Run, with no error token, whereas SQL Server would answer with an error and keep the
        ' session.
        Throw New NotSupportedException("parameter type 0x" & Hex(t))
    End Function

    Private Function Decode(t As Byte, data As Byte()) As Object
        If data Is Nothing Then Return DBNull.Value
        Select Case t
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(data)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(data)
        End Select
        Return data
    End Function

    Private Function ReadPlp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim all As New MemoryStream()
        Do
            Dim n = r.ReadInt32()
            If n = 0 Then Return all.ToArray()
            all.Write(r.ReadBytes(n), 0, n)
        Loop
    End Function

    ' ---- tokens ----

    Private Shared Function Bytes(s As String) As Byte()
        Return Encoding.Unicode.GetBytes(s)
    End Function

    Private Shared Sub BVarChar(x As BinaryWriter, s As String)
        x.Write(CByte(s.Length)) : x.Write(Bytes(s))
    End Sub

    Private Sub Token(type As Byte, body As Byte())
        w.Write(type) : w.Write(CUShort(body.Length)) : w.Write(body)
    End Sub

    ' ENVCHANGE; string values are given as UCS-2 bytes (length written in characters), binary ones as bytes.
    Private Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte())
        Dim unit = If(type = 1 OrElse type = 4, 2, 1)
        Dim b As New MemoryStream()
        b.WriteByte(type)
        b.WriteByte(CByte(newValue.Length \ unit)) : b.Write(newValue, 0, newValue.Length)
        b.WriteByte(CByte(oldValue.Length \ unit)) : b.Write(oldValue, 0, oldValue.Length)
        Token(&HE3, b.ToArray())
    End Sub

    Private Sub ErrorToken(number As Integer, severity As Byte, message As String)
        Dim b As New MemoryStream()
        Dim x As New BinaryWriter(b, Encoding.Unicode)
        x.Write(number) : x.Write(CByte(1)) : x.Write(severity)
        x.Write(CUShort(message.Length)) : x.Write(Bytes(message))
        BVarChar(x, Environment.MachineName.ToUpper()) : BVarChar(x, "") : x.Write(1)
        Token(&HAA, b.ToArray())
    End Sub

    ' DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).
    Private Sub Done(type As Byte, status As Integer, curCmd As Integer, count As Long)
        w.Write(type) : w.Write(CUShort(status)) : w.Write(CUShort(curCmd)) : w.Write(count)
    End Sub
End Class
