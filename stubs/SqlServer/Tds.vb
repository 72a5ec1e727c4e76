' Stand-in for SQL Server's network side: the server half of TDS 7.4 (PRELOGIN, LOGIN7, SQL batches,
' RPC sp_executesql, ATTENTION) for one client connection, answered from PostgreSQL through Session.
Imports System.Numerics
Imports System.Globalization

' One column of a result as it goes out in COLMETADATA.
Public Class OutCol
    Public Name As String
    Public Type As Byte      ' &H26 INTN, &H68 BITN, &H6D FLTN, &H6A DECIMALN, &H6F DATETIMN, &HE7 NVARCHAR, &HA5 VARBINARY, &H6E MONEYN
    Public Size As Integer   ' INTN/FLTN/MONEYN byte size; NVARCHAR/VARBINARY: -1 = MAX
    Public Scale As Byte
End Class

Public Class TdsConnection
    ReadOnly Sock As Socket
    ReadOnly Net As NetworkStream
    Dim PacketSize As Integer = 4096
    ReadOnly Out As New MemoryStream
    Dim Sess As Session
    Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Sub New(s As Socket)
        Sock = s : Net = New NetworkStream(s, True)
    End Sub

    Public Sub Run()
        Try
            While True
                Dim type As Byte
                Dim msg = ReadMessage(type)
                If msg Is Nothing Then Exit While
                Select Case type
                    Case 18 : PreLogin()
                    Case 16 : Login(msg)
                    Case 1 : Batch(msg)
                    Case 3 : Rpc(msg)
                    Case 6 : Done(&HFD, &H20, 0, 0) : Flush()
                    Case 14 : TransactionManager(msg)
                    Case Else
                        SendError(New SqlErr(50000, "Unsupported TDS message type " & type)) : Done(&HFD, 2, 0, 0) : Flush()
                End Select
            End While
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine("connection: " & ex.ToString)
        Finally
            If Sess IsNot Nothing Then Sess.Dispose()
            Try : Net.Dispose() : Catch : End Try
        End Try
    End Sub

    ' Reads packets up to the end-of-message flag; Nothing when the client has gone.
    Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream
        Dim hdr(7) As Byte
        Do
            If Not ReadFull(hdr, 8) Then Return Nothing
            type = hdr(0)
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            Dim body(len - 9) As Byte
            If len > 8 AndAlso Not ReadFull(body, len - 8) Then Return Nothing
            ms.Write(body, 0, len - 8)
            If (hdr(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray
    End Function

    Function ReadFull(buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim r = Net.Read(buf, got, n - got)
            If r <= 0 Then Return False
            got += r
        End While
        Return True
    End Function

    Sub Flush()
        Dim data = Out.ToArray
        Out.SetLength(0)
        Dim pos = 0, id = 1
        Dim max = PacketSize - 8
        Do
            Dim n = Math.Min(max, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = 4 : pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And 255)
            pkt(6) = CByte(id And 255)
            Buffer.BlockCopy(data, pos, pkt, 8, n)
            Net.Write(pkt, 0, pkt.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
    End Sub

    ' --- writing helpers ---
    Sub B(v As Integer)
        Out.WriteByte(CByte(v And 255))
    End Sub
    Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Sub I32(v As Integer)
        Out.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Sub I64(v As Long)
        Out.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Sub Raw(b As Byte())
        Out.Write(b, 0, b.Length)
    End Sub
    Sub BVarChar(s As String)
        B(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVarChar(s As String)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Sub SendError(e As SqlErr)
        Dim msg = Encoding.Unicode.GetBytes(e.Message)
        Dim srv = Encoding.Unicode.GetBytes("SYREVEL")
        Dim len = 4 + 1 + 1 + 2 + msg.Length + 1 + srv.Length + 1 + 4
        B(&HAA) : U16(len) : I32(e.Number) : B(1) : B(e.Severity)
        U16(e.Message.Length) : Raw(msg)
        ' Server name, state 1 and line number 1 are fixed here. SQL Server reports its own name
        ' and the real line in the batch.
        B(7) : Raw(srv) : B(0) : I32(1)
    End Sub

    Sub EnvChange(type As Integer, newV As String, oldV As String)
        Dim len = 1 + 1 + newV.Length * 2 + 1 + oldV.Length * 2
        B(&HE3) : U16(len) : B(type) : BVarChar(newV) : BVarChar(oldV)
    End Sub

    ' --- PRELOGIN: version, no encryption, no MARS ---
    Sub PreLogin()
        Dim opts As New List(Of Byte())
        ' Encryption is answered as 2, not supported, and the client's PRELOGIN options are never
        ' read. SQL Server reads them and can negotiate TLS.
        Dim vals = New List(Of Byte()) From {
            New Byte() {16, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim ids = New Byte() {0, 1, 2, 3, 4}
        Dim off = ids.Length * 5 + 1
        For k = 0 To ids.Length - 1
            B(ids(k)) : B(off >> 8) : B(off) : B(vals(k).Length >> 8) : B(vals(k).Length)
            off += vals(k).Length
        Next
        B(&HFF)
        For Each v In vals : Raw(v) : Next
        Flush()
    End Sub

    ' --- LOGIN7: the database named picks (and if new, creates) the PostgreSQL database ---
    Sub Login(m As Byte())
        ' Login name and password are never read, so any credentials are accepted. SQL Server
        ' authenticates them and refuses bad ones with error 18456.
        Dim reqSize = BitConverter.ToInt32(m, 8)
        Dim db = LoginString(m, 68)
        Dim lang = LoginString(m, 64)
        Try
            Sess = New Session(db)
        Catch ex As Exception
            Console.Error.WriteLine("login to '" & db & "': " & ex.Message)
            SendError(New SqlErr(4060, "Cannot open database """ & db & """ requested by the login. The login failed. " & ex.Message, 11))
            Done(&HFD, 2, 0, 0) : Flush()
            Return
        End Try
        If reqSize >= 512 AndAlso reqSize <= 32767 Then PacketSize = reqSize
        ' LOGINACK
        Dim prog = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + prog.Length * 2 + 4)
        B(1) : B(&H74) : B(0) : B(0) : B(4) : BVarChar(prog) : B(16) : B(0) : B(7) : B(208)
        EnvChange(1, Sess.Catalog, "master")
        ' collation
        B(&HE3) : U16(1 + 1 + 5 + 1) : B(7) : B(5) : Raw(Collation) : B(0)
        EnvChange(2, "us_english", "")
        EnvChange(4, PacketSize.ToString, "4096")
        Done(&HFD, 0, 0, 0)
        Flush()
    End Sub

    Function LoginString(m As Byte(), at As Integer) As String
        Dim off = BitConverter.ToUInt16(m, at), cnt = BitConverter.ToUInt16(m, at + 2)
        If cnt = 0 OrElse off + cnt * 2 > m.Length Then Return ""
        Return Encoding.Unicode.GetString(m, off, cnt * 2)
    End Function

    Function SkipAllHeaders(m As Byte()) As Integer
        If m.Length >= 4 Then
            Dim total = BitConverter.ToInt32(m, 0)
            If total >= 4 AndAlso total <= m.Length Then Return total
        End If
        Return 0
    End Function

    ' --- SQL batch ---
    Sub Batch(m As Byte())
        Dim p = SkipAllHeaders(m)
        Dim sql = Encoding.Unicode.GetString(m, p, m.Length - p)
        If Sess Is Nothing Then
            SendError(New SqlErr(18456, "Login failed")) : Done(&HFD, 2, 0, 0) : Flush() : Return
        End If
        Execute(sql, Nothing, False)
    End Sub

    ' Transaction manager requests (BEGIN/COMMIT/ROLLBACK from SqlTransaction).
    Sub TransactionManager(m As Byte())
        Dim p = SkipAllHeaders(m)
        Dim req = BitConverter.ToUInt16(m, p)
        ' Only BEGIN, COMMIT and ROLLBACK run anything. Every other request, such as a savepoint,
        ' gets a success DONE with no effect, unlike SQL Server.
        Dim sql = TmSql(req)
        Try
            If sql IsNot Nothing Then Sess.Exec(sql)
            If req = 5 Then
                ' The new transaction descriptor is always 1. SQL Server hands out a distinct
                ' descriptor for each transaction.
                B(&HE3) : U16(1 + 1 + 8 + 1) : B(8) : B(8) : I64(1) : B(0)
            ElseIf req = 7 OrElse req = 8 Then
                B(&HE3) : U16(1 + 1 + 1 + 8) : B(If(req = 7, 9, 10)) : B(0) : B(8) : I64(1)
            End If
            Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            SendError(Session.ToSqlErr(ex)) : Done(&HFD, 2, 0, 0)
        End Try
        Flush()
    End Sub

    Shared Function TmSql(req As Integer) As String
        Return If(req = 5, "BEGIN", If(req = 7, "COMMIT", If(req = 8, "ROLLBACK", Nothing)))
    End Function

    ' --- RPC: sp_executesql (statement, declarations, values) ---
    Sub Rpc(m As Byte())
        Dim p = SkipAllHeaders(m)
        Dim nameLen = BitConverter.ToUInt16(m, p) : p += 2
        Dim proc As String
        If nameLen = &HFFFF Then
            Dim id = BitConverter.ToUInt16(m, p) : p += 2
            proc = If(id = 10, "sp_executesql", "proc" & id)
        Else
            proc = Encoding.Unicode.GetString(m, p, nameLen * 2) : p += nameLen * 2
        End If
        p += 2 ' option flags
        Dim values As New List(Of Object)
        Dim names As New List(Of String)
        Try
            While p < m.Length
                ' Parsing stops at the first batch separator, so only the first call of a
                ' multi-call RPC request runs. SQL Server executes every call.
                If m(p) = &HFF OrElse m(p) = &H80 Then Exit While
                Dim nl = m(p) : p += 1
                names.Add(Encoding.Unicode.GetString(m, p, nl * 2)) : p += nl * 2
                p += 1 ' status
                values.Add(ReadParam(m, p))
            End While
        Catch ex As Exception
            SendError(New SqlErr(8016, "Bad RPC parameter data: " & ex.Message)) : Done(&HFE, 2, 0, 0) : Flush() : Return
        End Try
        ' Any procedure but sp_executesql fails here with 2812. SQL Server runs any existing
        ' stored procedure.
        If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
            SendError(New SqlErr(2812, "Could not find stored procedure '" & proc & "'.")) : Done(&HFE, 2, 0, 0) : Flush() : Return
        End If
        Dim pars As New Dictionary(Of String, Object)
        For k = 2 To values.Count - 1
            pars(names(k).ToLowerInvariant) = values(k)
        Next
        Execute(CStr(values(0)), pars, True)
    End Sub

    Function ReadParam(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p) : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                p += 1
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                Dim v = FixedValue(t, m, p, l) : p += l : Return v
            Case &H30, &H32, &H34, &H38, &H7F, &H3E, &H3B, &H3D, &H3C, &H7A, &H3A ' fixed types
                Dim l = FixedLen(t)
                Dim v = FixedValue(MapFixed(t), m, p, l) : p += l : Return v
            Case &H6A, &H6C ' DECIMALN NUMERICN
                p += 1
                Dim scale = m(p + 1) : p += 2
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                Dim mb(15) As Byte
                Array.Copy(m, p + 1, mb, 0, l - 1)
                Dim v = New Decimal(BitConverter.ToInt32(mb, 0), BitConverter.ToInt32(mb, 4), BitConverter.ToInt32(mb, 8), m(p) = 0, scale)
                p += l
                Return v
            Case &H28 ' DATEN
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                Dim days = m(p) Or (CInt(m(p + 1)) << 8) Or (CInt(m(p + 2)) << 16) : p += 3
                Return New DateTime(1, 1, 1).AddDays(days)
            Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale = m(p) : p += 1
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim ticks As Long = 0
                For k = tl - 1 To 0 Step -1 : ticks = (ticks << 8) Or m(p + k) : Next
                ticks = CLng(ticks * Math.Pow(10, 7 - scale))
                Dim v As Object
                If t = &H29 Then
                    v = New TimeSpan(ticks)
                Else
                    ' For DATETIMEOFFSETN the offset bytes are skipped and a plain DateTime is
                    ' returned. SQL Server keeps the offset.
                    Dim days = m(p + tl) Or (CInt(m(p + tl + 1)) << 8) Or (CInt(m(p + tl + 2)) << 16)
                    v = New DateTime(1, 1, 1).AddDays(days).AddTicks(ticks)
                End If
                p += l : Return v
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' NVARCHAR VARCHAR NCHAR CHAR VARBINARY BINARY
                Dim maxLen = BitConverter.ToUInt16(m, p) : p += 2
                Dim isText = t <> &HA5 AndAlso t <> &HAD
                If isText Then p += 5
                Dim data As Byte()
                If maxLen = &HFFFF Then
                    data = ReadPlp(m, p)
                Else
                    Dim l = BitConverter.ToUInt16(m, p) : p += 2
                    If l = &HFFFF Then data = Nothing Else data = m.Skip(p).Take(l).ToArray : p += l
                End If
                If data Is Nothing Then Return DBNull.Value
                If Not isText Then Return data
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case &H22, &H23, &H63 ' IMAGE TEXT NTEXT
                p += 4
                If t <> &H22 Then p += 5
                Dim l = BitConverter.ToInt32(m, p) : p += 4
                If l = -1 Then Return DBNull.Value
                Dim data = m.Skip(p).Take(l).ToArray : p += l
                If t = &H22 Then Return data
                Return If(t = &H63, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case Else
                ' Unlisted types such as XML, sql_variant or table-valued parameters throw and end
                ' as error 8016. SQL Server accepts them.
                Throw New Exception("type 0x" & t.ToString("X2"))
        End Select
    End Function

    Shared Function ReadPlp(m As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(m, p) : p += 8
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim cl = BitConverter.ToInt32(m, p) : p += 4
            If cl = 0 Then Exit Do
            ms.Write(m, p, cl) : p += cl
        Loop
        Return ms.ToArray
    End Function

    Shared Function FixedLen(t As Byte) As Integer
        Select Case t
            Case &H30, &H32 : Return 1
            Case &H34 : Return 2
            Case &H38, &H3B, &H3A, &H7A : Return 4
            Case Else : Return 8
        End Select
    End Function
    Shared Function MapFixed(t As Byte) As Byte
        Select Case t
            Case &H30, &H34, &H38, &H7F : Return &H26
            Case &H32 : Return &H68
            Case &H3E, &H3B : Return &H6D
            Case &H3D, &H3A : Return &H6F
            Case Else : Return &H6E
        End Select
    End Function

    Shared Function FixedValue(t As Byte, m As Byte(), p As Integer, l As Integer) As Object
        Select Case t
            Case &H26
                Select Case l
                    Case 1 : Return CInt(m(p))
                    Case 2 : Return CInt(BitConverter.ToInt16(m, p))
                    Case 4 : Return BitConverter.ToInt32(m, p)
                    Case Else : Return BitConverter.ToInt64(m, p)
                End Select
            Case &H68 : Return m(p) <> 0
            Case &H6D : Return If(l = 4, CDbl(BitConverter.ToSingle(m, p)), BitConverter.ToDouble(m, p))
            Case &H6E
                If l = 4 Then Return CDec(BitConverter.ToInt32(m, p)) / 10000D
                Dim v = (CLng(BitConverter.ToInt32(m, p)) << 32) Or BitConverter.ToUInt32(m, p + 4)
                Return CDec(v) / 10000D
            Case &H6F
                If l = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, p)).AddMinutes(BitConverter.ToUInt16(m, p + 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(m, p)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, p + 4) / 0.3))
            Case Else ' GUID
                Return New Guid(m.Skip(p).Take(16).ToArray).ToString
        End Select
    End Function

    ' --- running a batch and sending its results ---
    Sub Execute(sql As String, pars As Dictionary(Of String, Object), isRpc As Boolean)
        Dim doneTok = If(isRpc, &HFF, &HFD)
        Dim failed = False
        Try
            Sess.Run(sql, pars,
                Sub(cols, rows, count)
                    If cols IsNot Nothing Then
                        WriteResult(cols, rows)
                        Done(doneTok, &H11, &HC1, rows.Count)
                    ElseIf count >= 0 Then
                        Done(doneTok, &H11, &HC3, count)
                    Else
                        Done(doneTok, &H1, 0, 0)
                    End If
                End Sub)
        Catch ex As Exception
            SendError(Session.ToSqlErr(ex))
            failed = True
        End Try
        If isRpc Then
            ' The return status is only 0 or -6, and output parameters are never sent back, unlike
            ' SQL Server.
            B(&H79) : I32(If(failed, -6, 0))
            Done(&HFE, If(failed, 2, 0), &HE0, 0)
        Else
            Done(&HFD, If(failed, 2, 0), 0, 0)
        End If
        Flush()
    End Sub

    Sub WriteResult(cols As List(Of OutCol), rows As List(Of Object()))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0) : U16(&H9) ' user type; flags: nullable, updateable unknown
            B(c.Type)
            Select Case c.Type
                Case &H26, &H68, &H6D, &H6F, &H6E : B(c.Size)
                ' Precision is always 38, and non-MAX NVARCHAR/VARBINARY columns always report
                ' 8000 bytes. SQL Server reports each column's declared precision and length.
                Case &H6A : B(17) : B(38) : B(c.Scale)
                Case &HE7 : U16(If(c.Size < 0, &HFFFF, 8000)) : Raw(Collation)
                Case &HA5 : U16(If(c.Size < 0, &HFFFF, 8000))
            End Select
            BVarChar(c.Name)
        Next
        For Each r In rows
            B(&HD1)
            For k = 0 To cols.Count - 1
                WriteValue(cols(k), r(k))
            Next
            If Out.Length > 65536 Then Flush2()
        Next
    End Sub

    ' Sends what is ready as full packets without ending the message.
    Sub Flush2()
        Dim data = Out.ToArray
        Dim max = PacketSize - 8
        Dim pos = 0
        While data.Length - pos > max
            Dim pkt(PacketSize - 1) As Byte
            pkt(0) = 4 : pkt(1) = 0
            pkt(2) = CByte(PacketSize >> 8) : pkt(3) = CByte(PacketSize And 255) : pkt(6) = 1
            Buffer.BlockCopy(data, pos, pkt, 8, max)
            Net.Write(pkt, 0, pkt.Length)
            pos += max
        End While
        Out.SetLength(0)
        Out.Write(data, pos, data.Length - pos)
    End Sub

    Sub WriteValue(c As OutCol, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.Type
            Case &H26
                If isNull Then B(0) : Return
                B(c.Size)
                Select Case c.Size
                    Case 2 : U16(CShort(v))
                    Case 4 : I32(CInt(v))
                    Case Else : I64(CLng(v))
                End Select
            Case &H68
                If isNull Then B(0) : Return
                B(1) : B(If(Convert.ToInt64(v) <> 0, 1, 0))
            Case &H6D
                If isNull Then B(0) : Return
                B(8) : Raw(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case &H6E
                If isNull Then B(0) : Return
                Dim x = CLng(Math.Round(CDec(v) * 10000D))
                B(8) : I32(CInt(x >> 32)) : I32(CInt(x And &HFFFFFFFFL))
            Case &H6F
                If isNull Then B(0) : Return
                Dim d = CDate(v)
                Dim days = (d.Date - New DateTime(1900, 1, 1)).Days
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                B(8) : I32(days) : I32(CInt(ticks))
            Case &H6A
                If isNull Then B(0) : Return
                Dim dv = CDec(v)
                Dim bits = Decimal.GetBits(dv)
                Dim vs = (bits(3) >> 16) And 255
                Dim mag = New BigInteger(CUInt(bits(0) And &HFFFFFFFFL)) + (New BigInteger(CUInt(bits(1) And &HFFFFFFFFL)) << 32) + (New BigInteger(CUInt(bits(2) And &HFFFFFFFFL)) << 64)
                If vs < c.Scale Then mag *= BigInteger.Pow(10, c.Scale - vs)
                If vs > c.Scale Then mag = BigInteger.Divide(mag + BigInteger.Pow(10, vs - c.Scale) / 2, BigInteger.Pow(10, vs - c.Scale))
                Dim bytes = mag.ToByteArray
                B(17) : B(If(dv < 0, 0, 1))
                For k = 0 To 15
                    B(If(k < bytes.Length, bytes(k), 0))
                Next
            Case &HE7, &HA5
                Dim data As Byte() = Nothing
                If Not isNull Then data = If(c.Type = &HE7, Encoding.Unicode.GetBytes(CStr(v)), CType(v, Byte()))
                If c.Size < 0 Then
                    If data Is Nothing Then I64(-1) : Return
                    I64(data.Length)
                    If data.Length > 0 Then I32(data.Length) : Raw(data)
                    I32(0)
                Else
                    If data Is Nothing Then U16(&HFFFF) : Return
                    U16(data.Length) : Raw(data)
                End If
        End Select
    End Sub
End Class

Public Class SqlErr
    Inherits Exception
    Public Number As Integer
    Public Severity As Byte
    Sub New(n As Integer, msg As String, Optional sev As Byte = 16)
        MyBase.New(msg)
        Number = n : Severity = sev
    End Sub
End Class
