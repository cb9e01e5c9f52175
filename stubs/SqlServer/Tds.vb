' SQL Server stand-in: the wire side. Speaks the part of TDS 7.4 (with SMP framing for MARS) that
' Mono's System.Data.SqlClient uses: PRELOGIN, LOGIN7, SQL batches, RPC sp_executesql, transaction requests, attention.
' Each request is run to the end by Session (Engine.vb) and its whole answer is sent at once.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>Token stream of one answer (little-endian TDS writer).</summary>
Class TdsBuf
    Public ReadOnly S As New MemoryStream
    Sub U8(v As Integer)
        S.WriteByte(CByte(v And &HFF))
    End Sub
    Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Sub I32(v As Integer)
        S.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Sub I64(v As Long)
        S.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Sub Bytes(b As Byte())
        S.Write(b, 0, b.Length)
    End Sub
    Sub BVarChar(t As String)
        U8(t.Length) : Bytes(Encoding.Unicode.GetBytes(t))
    End Sub
    Sub UsVarChar(t As String)
        U16(t.Length) : Bytes(Encoding.Unicode.GetBytes(t))
    End Sub
    Public Shared ReadOnly Collation As Byte() = {&H1F, &H4, &HD0, &H0, &H0} ' Turkish_CI_AS

    Sub EnvChange(type As Integer, newV As String, oldV As String)
        Dim b = New TdsBuf
        b.U8(type) : b.BVarChar(newV) : b.BVarChar(oldV)
        U8(&HE3) : U16(CInt(b.S.Length)) : Bytes(b.S.ToArray())
    End Sub
    Sub Done(status As Integer, curCmd As Integer, count As Long)
        U8(&HFD) : U16(status) : U16(curCmd) : I64(count)
    End Sub
    Sub [Error](number As Integer, msg As String, Optional cls As Integer = 16)
        Dim b = New TdsBuf
        b.I32(number) : b.U8(1) : b.U8(cls) : b.UsVarChar(msg) : b.BVarChar("SQLSTANDIN") : b.BVarChar("") : b.I32(1)
        U8(&HAA) : U16(CInt(b.S.Length)) : Bytes(b.S.ToArray())
    End Sub

    ''' <summary>COLMETADATA + ROWs for one result set.</summary>
    Sub Result(r As ResultSet)
        Dim at = S.Length
        Try
            Rows(r)
        Catch
            S.SetLength(at) : Throw ' a value that can't be written: the error alone, not half a row
        End Try
    End Sub
    Sub Rows(r As ResultSet)
        U8(&H81) : U16(r.Cols.Count)
        For Each c In r.Cols
            ' Every column is flagged nullable and updateable whatever its definition, unlike SQL
            ' Server, which reports each column's own nullability and updatability.
            I32(0) : U16(&H9) ' user type, flags: nullable | updateable
            Select Case c.Kind
                Case ColKind.Int, ColKind.BigInt, ColKind.SmallInt, ColKind.TinyInt
                    U8(&H26) : U8(c.Size)
                Case ColKind.Bit : U8(&H68) : U8(1)
                Case ColKind.Float : U8(&H6D) : U8(c.Size)
                Case ColKind.Money : U8(&H6E) : U8(8)
                ' Decimal columns always declare the 17-byte length, and their values always send
                ' 17 bytes, whereas SQL Server uses 5, 9, 13 or 17 bytes according to the column's
                ' precision.
                Case ColKind.Decimal : U8(&H6C) : U8(17) : U8(c.Prec) : U8(c.Scale)
                Case ColKind.DateTime : U8(&H6F) : U8(8)
                Case ColKind.Guid : U8(&H24) : U8(16)
                Case ColKind.Binary : U8(&HA5) : U16(If(c.Plp, &HFFFF, 8000))
                ' Each column not matched above is announced as NVARCHAR with the one fixed
                ' collation, so varchar, char and text columns reach the client as nvarchar. SQL
                ' Server announces the column's own type and collation.
                Case Else : U8(&HE7) : U16(If(c.Plp, &HFFFF, 8000)) : Bytes(Collation)
            End Select
            BVarChar(c.Name)
        Next
        For Each row In r.Rows
            U8(&HD1)
            For i = 0 To r.Cols.Count - 1
                Value(r.Cols(i), row(i))
            Next
        Next
    End Sub

    Sub Value(c As Col, v As Object)
        v = Conv.ToKind(v, c)
        If v Is Nothing Then
            Select Case c.Kind
                Case ColKind.Binary, ColKind.Text
                    If c.Plp Then I64(-1) Else U16(&HFFFF)
                Case Else : U8(0)
            End Select
            Return
        End If
        Select Case c.Kind
            Case ColKind.Int, ColKind.BigInt, ColKind.SmallInt, ColKind.TinyInt
                Dim l = CLng(v)
                U8(c.Size) : Bytes(BitConverter.GetBytes(l).Take(c.Size).ToArray())
            Case ColKind.Bit : U8(1) : U8(If(CLng(v) <> 0, 1, 0))
            Case ColKind.Float
                U8(c.Size)
                If c.Size = 4 Then Bytes(BitConverter.GetBytes(CSng(v))) Else Bytes(BitConverter.GetBytes(CDbl(v)))
            Case ColKind.Money
                Dim m = CLng(Math.Round(CDec(v) * 10000D))
                Dim b = BitConverter.GetBytes(m)
                U8(8) : Bytes(b.Skip(4).Concat(b.Take(4)).ToArray())
            Case ColKind.Decimal
                Dim d = Math.Round(CDec(v), Math.Min(c.Scale, 28))
                Dim m = Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, c.Scale)))
                Dim bits = Decimal.GetBits(m)
                U8(17) : U8(If(d < 0, 0, 1)) : I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
            Case ColKind.DateTime
                Dim t = CDate(v), b = New Date(1900, 1, 1)
                Dim days = CInt((t.Date - b).TotalDays)
                Dim ticks = CLng(Math.Round((t - t.Date).TotalMilliseconds * 0.3))
                U8(8) : I32(days) : I32(CInt(ticks))
            Case ColKind.Guid : U8(16) : Bytes(CType(v, Guid).ToByteArray())
            Case Else
                Dim b = If(c.Kind = ColKind.Binary, CType(v, Byte()), Encoding.Unicode.GetBytes(CStr(v)))
                If c.Plp Then
                    I64(b.Length)
                    If b.Length > 0 Then I32(b.Length) : Bytes(b)
                    I32(0)
                Else
                    U16(b.Length) : Bytes(b)
                End If
        End Select
    End Sub
End Class

''' <summary>One client connection: packets, SMP sessions (MARS), login and requests.</summary>
Class Conn
    ReadOnly Client As TcpClient, Ns As NetworkStream
    Dim Sess As Session, LoginDb As String, Reset As Boolean
    Dim PacketSize As Integer = 4096
    Dim Chans As New Dictionary(Of Integer, Chan)
    Class Chan
        Public SendSeq As UInteger, RecvSeq As UInteger
        Public Pending As New MemoryStream, Msg As New MemoryStream
    End Class

    Sub New(c As TcpClient)
        Client = c : Ns = c.GetStream() : c.NoDelay = True
    End Sub

    Function ReadN(n As Integer) As Byte()
        Dim b(n - 1) As Byte, o = 0
        While o < n
            Dim k = Ns.Read(b, o, n - o)
            If k <= 0 Then Throw New EndOfStreamException()
            o += k
        End While
        Return b
    End Function

    Sub Run()
        Dim plain As New Chan
        Try
            Do
                Dim first = Ns.ReadByte()
                If first < 0 Then Exit Do
                If first = &H53 Then
                    Dim h = ReadN(15)
                    Dim flags = h(0), sid = CInt(BitConverter.ToUInt16(h, 1)), len = BitConverter.ToInt32(h, 3)
                    Dim payload = ReadN(len - 16)
                    If (flags And 1) <> 0 Then Chans(sid) = New Chan
                    If (flags And 4) <> 0 Then Chans.Remove(sid)
                    If (flags And 8) <> 0 Then
                        Dim ch = Chans(sid)
                        ch.RecvSeq = BitConverter.ToUInt32(h, 7)
                        Feed(ch, sid, payload)
                    End If
                Else
                    Dim h = ReadN(7)
                    Dim len = (CInt(h(1)) << 8) Or h(2)
                    Dim p = ReadN(len - 8)
                    Feed(plain, -1, {CByte(first)}.Concat(h).Concat(p).ToArray())
                End If
            Loop
        Catch ex As EndOfStreamException
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            If Sess IsNot Nothing Then Sess.Dispose()
            Client.Close()
        End Try
    End Sub

    Sub Feed(ch As Chan, sid As Integer, data As Byte())
        ch.Pending.Write(data, 0, data.Length)
        Do
            Dim buf = ch.Pending.ToArray()
            If buf.Length < 8 Then Exit Do
            Dim len = (CInt(buf(2)) << 8) Or buf(3)
            If buf.Length < len Then Exit Do
            ch.Pending = New MemoryStream : ch.Pending.Write(buf, len, buf.Length - len)
            ch.Msg.Write(buf, 8, len - 8)
            If (buf(1) And &H18) <> 0 Then Reset = True ' a pooled connection reused: the session starts anew
            If (buf(1) And 1) = 0 Then
                If sid >= 0 Then Smp(sid, 2, Nothing)
                Continue Do
            End If
            Dim msg = ch.Msg.ToArray()
            ch.Msg = New MemoryStream
            If Reset AndAlso Sess IsNot Nothing Then Sess.Open(LoginDb) : Reset = False
            Dim answer = Handle(buf(0), msg)
            If answer IsNot Nothing Then Send(sid, answer)
        Loop
    End Sub

    Sub Smp(sid As Integer, flags As Integer, payload As Byte())
        Dim ch = Chans(sid)
        If flags = 8 Then ch.SendSeq += 1UI
        Dim n = If(payload Is Nothing, 0, payload.Length)
        Dim h = New TdsBuf
        h.U8(&H53) : h.U8(flags) : h.U16(sid) : h.I32(16 + n) : h.I32(CInt(ch.SendSeq)) : h.I32(CInt(ch.RecvSeq + 4UI))
        If n > 0 Then h.Bytes(payload)
        Dim b = h.S.ToArray()
        Ns.Write(b, 0, b.Length)
    End Sub

    Sub Send(sid As Integer, data As Byte())
        Dim max = PacketSize - 8, o = 0, id = 1
        Do
            Dim n = Math.Min(max, data.Length - o)
            Dim p(n + 7) As Byte
            p(0) = 4 : p(1) = CByte(If(o + n >= data.Length, 1, 0)) : p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255)
            ' Bytes 4 and 5 carry the SPID, fixed at 51 here for every connection, while SQL
            ' Server gives each session its own.
            p(4) = 0 : p(5) = 51 : p(6) = CByte(id And 255) : p(7) = 0
            Array.Copy(data, o, p, 8, n)
            If sid >= 0 Then Smp(sid, 8, p) Else Ns.Write(p, 0, p.Length)
            o += n : id += 1
        Loop While o < data.Length
    End Sub

    Function Handle(type As Byte, m As Byte()) As Byte()
        Dim o As New TdsBuf
        Select Case type
            Case &H12 ' PRELOGIN: version, encryption not supported, instance, thread, MARS as asked
                Dim mars = 0, i = 0
                While m(i) <> &HFF
                    If m(i) = 4 Then mars = m((CInt(m(i + 1)) << 8) Or m(i + 2))
                    i += 5
                End While
                ' The encryption option always answers 2 (encryption not supported), so the client
                ' never starts TLS. SQL Server answers according to its configuration and the
                ' client's request.
                Dim opts = {(0, New Byte() {15, 0, 7, &HD0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {}), (4, New Byte() {CByte(mars)})}
                Dim off = opts.Length * 5 + 1
                For Each op In opts
                    o.U8(op.Item1) : o.U8(off >> 8) : o.U8(off) : o.U8(0) : o.U8(op.Item2.Length)
                    off += op.Item2.Length
                Next
                o.U8(&HFF)
                For Each op In opts : o.Bytes(op.Item2) : Next
            Case &H10 ' LOGIN7
                PacketSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(m, 8)))
                Dim db = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), BitConverter.ToUInt16(m, 70) * 2)
                If db = "" Then db = "master"
                ' Only an empty user name fails here: the password is never read or checked,
                ' unlike SQL Server, which also fails the login with 18456 on a wrong password.
                If BitConverter.ToUInt16(m, 42) = 0 Then ' SQL Server refuses a SQL login with no user name
                    o.Error(18456, "Login failed for user ''.", 14)
                    o.Done(2, 0, 0)
                ElseIf Not Databases.Exists(db) Then
                    o.Error(4060, "Cannot open database """ & db & """ requested by the login. The login failed.", 11)
                    o.Done(2, 0, 0)
                Else
                    Sess = New Session(db) : LoginDb = Sess.DbName
                    o.EnvChange(1, Sess.DbName, "master")
                    Dim c = New TdsBuf : c.U8(7) : c.U8(5) : c.Bytes(TdsBuf.Collation) : c.U8(0)
                    o.U8(&HE3) : o.U16(CInt(c.S.Length)) : o.Bytes(c.S.ToArray())
                    o.EnvChange(4, PacketSize.ToString(), "4096")
                    Dim a = New TdsBuf
                    a.U8(1) : a.Bytes({&H74, 0, 0, 4}) : a.BVarChar("Microsoft SQL Server") : a.Bytes({15, 0, 7, &HD0})
                    o.U8(&HAD) : o.U16(CInt(a.S.Length)) : o.Bytes(a.S.ToArray())
                    o.Done(0, 0, 0)
                End If
            Case &H1 ' SQL batch (after ALL_HEADERS)
                Dim skip = BitConverter.ToInt32(m, 0)
                Sess.Run(Encoding.Unicode.GetString(m, skip, m.Length - skip), Nothing, o)
            Case &H3 ' RPC
                Dim stmt = "", pars As New List(Of KeyValuePair(Of String, Object))
                Try
                    Dim r As New RpcReader(m)
                    r.ReadCall(stmt, pars)
                Catch ex As Exception
                    o.Error(8016, "The incoming RPC request could not be read: " & ex.Message) : o.Done(2, 0, 0)
                    Exit Select
                End Try
                Sess.Run(stmt, pars, o)
            Case &HE ' transaction manager (SqlTransaction): begin, commit, rollback on the session's transaction count
                Dim req = BitConverter.ToUInt16(m, BitConverter.ToInt32(m, 0))
                If req = 5 OrElse req = 7 OrElse req = 8 Then ' ENVCHANGE 8/9/10 with the transaction's 8-byte descriptor
                    o.U8(&HE3) : o.U16(11) : o.U8(If(req = 5, 8, req + 2))
                    ' The transaction descriptor is always 1, for every transaction on every
                    ' connection, whereas SQL Server sends a distinct descriptor for each
                    ' transaction.
                    If req = 5 Then o.U8(8) : o.I64(1) : o.U8(0) Else o.U8(0) : o.U8(8) : o.I64(1)
                End If
                Select Case req
                    Case 5 : Sess.Run("BEGIN TRAN", Nothing, o)
                    Case 7 : Sess.Run("COMMIT TRAN", Nothing, o)
                    Case 8 : Sess.Run(If(Sess.TranCount > 0, "ROLLBACK TRAN", ""), Nothing, o) ' an error has already rolled it back
                    Case Else : o.Done(0, 0, 0)
                End Select
            Case &H6 ' attention: the request has already been answered in full
                o.Done(&H20, 0, 0)
            Case Else
                o.Done(0, 0, 0)
        End Select
        Return o.S.ToArray()
    End Function
End Class

''' <summary>Reads an RPC request: sp_executesql (ProcID 10) or a procedure by name, and its parameters.</summary>
Class RpcReader
    ReadOnly M As Byte()
    Dim P As Integer
    Sub New(m As Byte())
        Me.M = m : P = BitConverter.ToInt32(m, 0)
    End Sub
    Function U8() As Integer
        P += 1 : Return M(P - 1)
    End Function
    Function U16() As Integer
        P += 2 : Return BitConverter.ToUInt16(M, P - 2)
    End Function
    Function Take(n As Integer) As Byte()
        Dim b = M.Skip(P).Take(n).ToArray() : P += n : Return b
    End Function

    Sub ReadCall(ByRef stmt As String, pars As List(Of KeyValuePair(Of String, Object)))
        Dim nameLen = U16(), proc As String = Nothing
        If nameLen = &HFFFF Then
            U16()
        Else
            proc = Encoding.Unicode.GetString(Take(nameLen * 2))
        End If
        U16() ' option flags
        Dim i = 0
        While P < M.Length
            Dim name = Encoding.Unicode.GetString(Take(U8() * 2))
            ' The status byte is read and dropped, so parameters marked as output are never sent
            ' back, unlike SQL Server, which returns them in RETURNVALUE tokens.
            U8() ' status
            Dim v = ReadValue()
            If proc Is Nothing AndAlso i = 0 Then
                stmt = CStr(v)
            ElseIf proc Is Nothing AndAlso i = 1 AndAlso name.ToLowerInvariant() <> "@params" AndAlso name <> "" Then
                pars.Add(New KeyValuePair(Of String, Object)(name, v))
            ElseIf proc IsNot Nothing OrElse i > 1 Then
                pars.Add(New KeyValuePair(Of String, Object)(name, v))
            End If
            i += 1
        End While
        If proc IsNot Nothing Then stmt = "EXEC " & proc & String.Join(",", pars.Select(Function(p) " " & p.Key & "=" & p.Key))
    End Sub

    Function Plp() As Byte()
        Dim total = BitConverter.ToInt64(M, P) : P += 8
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = BitConverter.ToInt32(M, P) : P += 4
            If n = 0 Then Exit Do
            ms.Write(M, P, n) : P += n
        Loop
        Return ms.ToArray()
    End Function

    Function ReadValue() As Object
        Dim t = U8()
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                U8()
                Dim n = U8()
                If n = 0 Then Return Nothing
                Dim b = Take(n)
                Select Case t
                    Case &H26
                        Return If(n = 1, CLng(b(0)), If(n = 2, CLng(BitConverter.ToInt16(b, 0)), If(n = 4, CLng(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0))))
                    Case &H68 : Return CLng(b(0))
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case &H6E
                        Dim l = If(n = 4, CLng(BitConverter.ToInt32(b, 0)), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4))
                        Return CDbl(l / 10000D)
                    Case &H6F
                        If n = 4 Then Return Conv.DateText(New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)))
                        Return Conv.DateText(New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3)))
                    Case Else : Return New Guid(b).ToString()
                End Select
            Case &H6A, &H6C ' DECIMALN / NUMERICN
                U8() : U8()
                Dim sc = U8(), n = U8()
                If n = 0 Then Return Nothing
                Dim b = Take(n)
                Dim d = New Decimal(BitConverter.ToInt32(b, 1), BitConverter.ToInt32(b, 5), BitConverter.ToInt32(b, 9), b(0) = 0, CByte(sc))
                Return CDbl(d)
            Case &H28 ' DATEN
                Dim n = U8()
                If n = 0 Then Return Nothing
                Dim b = Take(3)
                Return Conv.DateText(New Date(1, 1, 1).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)))
            Case &H29, &H2A, &H2B ' TIME, DATETIME2, DATETIMEOFFSET
                Dim sc = U8(), n = U8()
                If n = 0 Then Return Nothing
                Dim b = Take(n)
                Dim tl = If(sc <= 2, 3, If(sc <= 4, 4, 5))
                Dim ticks As Long = 0
                For k = tl - 1 To 0 Step -1 : ticks = (ticks << 8) Or b(k) : Next
                ticks *= CLng(Math.Pow(10, 7 - sc))
                If t = &H29 Then Return New TimeSpan(ticks).ToString()
                Dim days = b(tl) Or (CInt(b(tl + 1)) << 8) Or (CInt(b(tl + 2)) << 16)
                Return Conv.DateText(New Date(1, 1, 1).AddDays(days).AddTicks(ticks))
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD ' var/char, nvar/nchar, varbinary/binary
                Dim max = U16()
                Dim col As Byte() = Nothing
                If t <> &HA5 AndAlso t <> &HAD Then col = Take(5)
                Dim b As Byte()
                If max = &HFFFF Then
                    b = Plp()
                Else
                    Dim n = U16()
                    b = If(n = &HFFFF, Nothing, Take(n))
                End If
                If b Is Nothing Then Return Nothing
                If t = &HA5 OrElse t = &HAD Then Return b
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(b)
                Return Conv.CodePage(col).GetString(b)
            Case &H63, &H23, &H22 ' NTEXT, TEXT, IMAGE
                P += 4
                Dim col As Byte() = Nothing
                If t <> &H22 Then col = Take(5)
                Dim n = BitConverter.ToInt32(M, P) : P += 4
                If n = -1 Then Return Nothing
                Dim b = Take(n)
                Return If(t = &H22, CObj(b), If(t = &H63, Encoding.Unicode.GetString(b), Conv.CodePage(col).GetString(b)))
            Case Else
                Throw New NotSupportedException("TDS parameter type 0x" & t.ToString("X2"))
        End Select
    End Function
End Class
