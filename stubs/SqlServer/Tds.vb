' A stand-in for SQL Server for running and testing this program, not the real thing.
' This part speaks just enough TDS (7.2 to 7.4, no encryption) for System.Data.SqlClient:
' pre-login, LOGIN7, SQL batches, RPC sp_executesql, transaction manager requests, attention.
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions

' A result column: Kind I int (Size 1/2/4/8 bytes), F float, B bit, D datetime, M decimal,
' S nvarchar (Size = max bytes).
Public Class ColInfo
    Public Name As String, Kind As Char, Size As Integer, Prec As Byte, Scale As Byte
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS

    Public Shared Function FromDecl(name As String, decl As String) As ColInfo
        Dim t = decl.ToLowerInvariant(), p = t.IndexOf("("c), n1 = 0, n2 = 0
        Dim bas = If(p < 0, t, t.Substring(0, p)).Trim()
        If p >= 0 Then
            Dim nums = t.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c)
            Integer.TryParse(nums(0).Trim(), n1)
            If nums.Length > 1 Then Integer.TryParse(nums(1).Trim(), n2)
        End If
        Dim c As New ColInfo With {.Name = name}
        Select Case bas
            Case "bigint" : c.Kind = "I"c : c.Size = 8
            Case "int", "integer" : c.Kind = "I"c : c.Size = 4
            Case "smallint" : c.Kind = "I"c : c.Size = 2
            Case "tinyint" : c.Kind = "I"c : c.Size = 1
            Case "bit" : c.Kind = "B"c
            ' real goes out here as an 8-byte float, while SQL Server sends real columns in 4
            ' bytes.
            Case "float", "real", "double" : c.Kind = "F"c
            Case "decimal", "numeric" : c.Kind = "M"c : c.Prec = If(n1 > 0, n1, 18) : c.Scale = n2
            Case "money" : c.Kind = "M"c : c.Prec = 19 : c.Scale = 4
            Case "smallmoney" : c.Kind = "M"c : c.Prec = 10 : c.Scale = 4
            ' date, smalldatetime and datetime2 all go out as 8-byte datetime in this stub. SQL
            ' Server sends smalldatetime in 4 bytes and sends date and datetime2 as their own
            ' types.
            Case "datetime", "smalldatetime", "date", "datetime2" : c.Kind = "D"c
            Case Else
                ' uniqueidentifier columns are sent as nvarchar text here, not as the GUID type
                ' SQL Server uses.
                If Not (bas.Contains("char") OrElse bas.Contains("text") OrElse bas = "uniqueidentifier") Then Return Nothing
                c.Kind = "S"c : c.Size = If(n1 > 0, Math.Min(8000, n1 * 2), 8000)
        End Select
        Return c
    End Function

    Public Shared Function FromValue(name As String, v As Object) As ColInfo
        Dim c As New ColInfo With {.Name = name, .Kind = "S"c, .Size = 8000}
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then c.Kind = "I"c : c.Size = 8
        If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then c.Kind = "F"c
        If TypeOf v Is Boolean Then c.Kind = "B"c
        If TypeOf v Is Date OrElse (TypeOf v Is String AndAlso Regex.IsMatch(v, "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")) Then c.Kind = "D"c
        Return c
    End Function

    Public Sub WriteType(b As BinaryWriter)
        Select Case Kind
            Case "I"c : b.Write(CByte(&H26)) : b.Write(CByte(Size))
            Case "F"c : b.Write(CByte(&H6D)) : b.Write(CByte(8))
            Case "B"c : b.Write(CByte(&H68)) : b.Write(CByte(1))
            Case "D"c : b.Write(CByte(&H6F)) : b.Write(CByte(8))
            Case "M"c : b.Write(CByte(&H6A)) : b.Write(CByte(17)) : b.Write(Prec) : b.Write(Scale)
            Case Else : b.Write(CByte(&HE7)) : b.Write(CUShort(Size)) : b.Write(Collation)
        End Select
    End Sub

    Public Sub WriteValue(b As BinaryWriter, v As Object)
        Dim isNull = v Is Nothing OrElse IsDBNull(v), x As Double, d As Date
        Select Case Kind
            Case "S"c
                If isNull Then b.Write(&HFFFFUS) : Return
                Dim s = If(TypeOf v Is Date, FmtDate(v), Txt(v))
                ' Text is cut to 4000 characters in this stub, while SQL Server sends
                ' nvarchar(max) and ntext values whole.
                If s.Length > 4000 Then s = s.Substring(0, 4000)
                Dim by = Encoding.Unicode.GetBytes(s)
                b.Write(CUShort(by.Length)) : b.Write(by)
            Case "D"c
                If isNull OrElse Not ToDate(v, d) Then b.Write(CByte(0)) : Return
                b.Write(CByte(8)) : b.Write(CInt((d.Date - New Date(1900, 1, 1)).Days))
                b.Write(CInt(Math.Min(25919999, Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))))
            Case "M"c
                Dim m As Decimal
                If isNull OrElse Not Decimal.TryParse(Txt(v), NumberStyles.Float, CultureInfo.InvariantCulture, m) Then b.Write(CByte(0)) : Return
                Dim neg = m < 0
                m = Math.Round(Math.Abs(m), Scale)
                For i = 1 To Scale : m *= 10D : Next
                Dim bits = Decimal.GetBits(Decimal.Truncate(m))
                b.Write(CByte(17)) : b.Write(CByte(If(neg, 0, 1))) : b.Write(bits(0)) : b.Write(bits(1)) : b.Write(bits(2)) : b.Write(0I)
            Case Else
                If TypeOf v Is Boolean Then v = If(v, 1, 0)
                If isNull OrElse Not Double.TryParse(Txt(v), NumberStyles.Float, CultureInfo.InvariantCulture, x) Then b.Write(CByte(0)) : Return
                If Kind = "F"c Then
                    b.Write(CByte(8)) : b.Write(x)
                ElseIf Kind = "B"c Then
                    b.Write(CByte(1)) : b.Write(CByte(If(x <> 0, 1, 0)))
                Else
                    Dim l As Long = Math.Truncate(x)
                    If TypeOf v Is Long Then l = v
                    b.Write(CByte(Size)) : b.Write(BitConverter.GetBytes(l), 0, Size)
                End If
        End Select
    End Sub
End Class

' The tokens of one response.
Public Class TokenWriter
    Private ReadOnly M As New MemoryStream
    Public ReadOnly B As BinaryWriter
    Sub New()
        B = New BinaryWriter(M)
    End Sub
    Public Function Bytes() As Byte()
        B.Flush() : Return M.ToArray()
    End Function

    Public Shared Function BVar(s As String) As Byte() ' B_VARCHAR: length in characters, UCS-2
        Dim u = Encoding.Unicode.GetBytes(s), r(u.Length) As Byte
        r(0) = CByte(s.Length) : Buffer.BlockCopy(u, 0, r, 1, u.Length)
        Return r
    End Function
    Public Shared Function BBytes(d As Byte()) As Byte() ' B_VARBYTE
        Dim r(d.Length) As Byte
        r(0) = CByte(d.Length) : Buffer.BlockCopy(d, 0, r, 1, d.Length)
        Return r
    End Function

    Public Sub Env(type As Byte, nv As Byte(), ov As Byte())
        B.Write(CByte(&HE3)) : B.Write(CUShort(1 + nv.Length + ov.Length)) : B.Write(type) : B.Write(nv) : B.Write(ov)
    End Sub
    ' status: 1 more, 2 error, &H10 count, &H20 attention
    Public Sub Done(status As Integer, curCmd As Integer, count As Long, Optional inProc As Boolean = False)
        B.Write(CByte(If(inProc, &HFF, &HFD))) : B.Write(CUShort(status)) : B.Write(CUShort(curCmd)) : B.Write(count)
    End Sub
    Public Sub DoneProc(status As Integer)
        ' The return status is always 0 and no RETURNVALUE tokens follow. SQL Server sends the
        ' procedure's own return value and the values of its output parameters.
        B.Write(CByte(&H79)) : B.Write(0I) ' RETURNSTATUS 0
        B.Write(CByte(&HFE)) : B.Write(CUShort(status)) : B.Write(CUShort(&HE0)) : B.Write(0L)
    End Sub
    Public Sub Fail(msg As String)
        If msg.Length > 2000 Then msg = msg.Substring(0, 2000)
        Dim m As New MemoryStream, w As New BinaryWriter(m)
        ' Every error goes out as number 50000, state 1, class 16, with a fixed server name. SQL
        ' Server sends each error's own number, state and severity.
        w.Write(50000I) : w.Write(CByte(1)) : w.Write(CByte(16))
        w.Write(CUShort(msg.Length)) : w.Write(Encoding.Unicode.GetBytes(msg))
        w.Write(BVar("SqlServerStandIn")) : w.Write(BVar("")) : w.Write(1I) : w.Flush()
        B.Write(CByte(&HAA)) : B.Write(CUShort(m.Length)) : B.Write(m.ToArray())
    End Sub
    Public Sub LoginAck(ver As UInteger)
        Dim prog = BVar("Microsoft SQL Server")
        B.Write(CByte(&HAD)) : B.Write(CUShort(1 + 4 + prog.Length + 4)) : B.Write(CByte(1))
        B.Write(New Byte() {CByte(ver >> 24), CByte((ver >> 16) And 255), CByte((ver >> 8) And 255), CByte(ver And 255)})
        B.Write(prog) : B.Write(New Byte() {14, 0, 12, 28})
    End Sub
    Public Sub ColMeta(cols As ColInfo())
        B.Write(CByte(&H81)) : B.Write(CUShort(cols.Length))
        For Each c In cols
            B.Write(0I) : B.Write(CUShort(&H9)) ' user type; flags: nullable, updatability unknown
            c.WriteType(B)
            B.Write(BVar(If(c.Name.Length > 128, c.Name.Substring(0, 128), c.Name)))
        Next
    End Sub
    Public Sub Row(cols As ColInfo(), vals As Object())
        B.Write(CByte(&HD1))
        For i = 0 To cols.Length - 1 : cols(i).WriteValue(B, vals(i)) : Next
    End Sub
End Class

' One client connection, on its own thread with its own SQLite connection.
Public Class Session
    Private Shared NextSpid As Integer = 50
    Private ReadOnly Client As TcpClient, S As NetworkStream, Spid As Integer
    Private PacketSize As Integer = 4096, TdsVer As UInteger, Eng As Engine, TranId As Long, InTran As Boolean

    Sub New(c As TcpClient)
        Client = c : S = c.GetStream() : Spid = Threading.Interlocked.Increment(NextSpid)
    End Sub

    Public Sub Run()
        Try
            Do
                Dim typ, status As Byte
                Dim msg = ReadMessage(typ, status)
                If msg Is Nothing Then Exit Do
                If typ = 18 Then Send(PreLogin()) : Continue Do
                Dim w As New TokenWriter, newSize = PacketSize
                If typ = 16 Then
                    newSize = Login(msg, w)
                Else
                    ' a pooled connection taken again: what it left open is undone (0x10 keeps it)
                    If (status And 8) <> 0 AndAlso InTran Then Rollback()
                    Eng.Out = w
                    Select Case typ
                        Case 1 : SqlBatch(msg, w)
                        Case 3 : Rpc(msg, w)
                        Case 14 : Tm(msg, w)
                        Case 6 : w.Done(&H20, 0, 0)
                        Case Else : w.Fail("Unsupported request type " & typ) : w.Done(2, 0, 0)
                    End Select
                    Eng.FmtOnly = False
                End If
                Send(w.Bytes())
                PacketSize = newSize
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("connection " & Spid & ": " & ex.ToString())
        Finally
            If Eng IsNot Nothing Then Eng.Conn.Dispose() ' SQLite rolls back what is still open
            Client.Close()
        End Try
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim k = S.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function
    Private Function ReadMessage(ByRef typ As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream, first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            If first Then typ = h(0) : status = h(1) : first = False
            Dim body = ReadExact(h(2) * 256 + h(3) - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function
    ' A response, cut into packets of the agreed size.
    Private Sub Send(data As Byte())
        Dim off = 0, id = 1, last = False
        Do
            Dim n = Math.Min(PacketSize - 8, data.Length - off)
            last = off + n >= data.Length
            Dim pk(n + 7) As Byte
            pk(0) = 4 : pk(1) = If(last, 1, 0) : pk(2) = CByte((n + 8) >> 8) : pk(3) = CByte((n + 8) And 255)
            pk(4) = CByte(Spid >> 8) : pk(5) = CByte(Spid And 255) : pk(6) = CByte(id And 255)
            Buffer.BlockCopy(data, off, pk, 8, n)
            S.Write(pk, 0, pk.Length)
            off += n : id += 1
        Loop Until last
    End Sub

    ' VERSION 14.0, ENCRYPTION not supported (2), INSTOPT 0, THREADID, MARS off.
    Private Shared Function PreLogin() As Byte()
        Return New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
                           14, 0, 12, 28, 0, 0, 2, 0, 0, 0, 0, 0, 0}
    End Function

    Private Function Login(m As Byte(), w As TokenWriter) As Integer
        TdsVer = BitConverter.ToUInt32(m, 4) ' answered with the version the client asks for
        Dim size = BitConverter.ToInt32(m, 8)
        size = If(size < 512 OrElse size > 32767, 4096, size)
        ' User name and password are never read, so every login succeeds. The requested database
        ' is reported as current without a check that it exists. SQL Server rejects bad
        ' credentials or a missing database with a login error.
        Dim db = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), BitConverter.ToUInt16(m, 70) * 2)
        Eng = New Engine()
        w.Env(1, TokenWriter.BVar(If(db = "", "master", db)), TokenWriter.BVar("master"))
        w.Env(7, TokenWriter.BBytes(ColInfo.Collation), TokenWriter.BBytes(New Byte() {}))
        w.LoginAck(TdsVer)
        w.Env(4, TokenWriter.BVar(size.ToString()), TokenWriter.BVar("4096"))
        w.Done(0, 0, 0)
        Return size
    End Function

    ' TDS 7.2 and later put ALL_HEADERS (transaction descriptor) before the request.
    Private Function SkipHeaders(m As Byte()) As Integer
        Return If(TdsVer >= &H72000000UI AndAlso m.Length >= 4, BitConverter.ToInt32(m, 0), 0)
    End Function

    Private Sub SqlBatch(m As Byte(), w As TokenWriter)
        Dim p = SkipHeaders(m)
        Dim ok = Eng.RunBatch(Lex(Encoding.Unicode.GetString(m, p, m.Length - p)))
        w.Done(If(ok, 0, 2), 0, 0)
    End Sub

    ' RPC: sp_executesql (a SqlCommand with parameters) or a schema procedure by name.
    Private Sub Rpc(m As Byte(), w As TokenWriter)
        Dim p = SkipHeaders(m), procName As String, nl = BitConverter.ToUInt16(m, p)
        p += 2
        If nl = &HFFFF Then
            Dim id = BitConverter.ToUInt16(m, p)
            ' Only procedure id 10 is known here; any other id becomes a name of the form #id. SQL
            ' Server runs its other built-in procedures, such as sp_prepare and sp_execute, by id.
            procName = If(id = 10, "sp_executesql", "#" & id) : p += 2
        Else
            procName = Encoding.Unicode.GetString(m, p, nl * 2) : p += nl * 2
        End If
        p += 2 ' option flags
        Dim names As New List(Of String), vals As New List(Of Object), ok = False
        While p < m.Length AndAlso m(p) <> &HFF AndAlso m(p) <> &H80
            names.Add(Encoding.Unicode.GetString(m, p + 1, m(p) * 2))
            p += 1 + m(p) * 2 + 1 ' name, status flags
            vals.Add(ReadValue(m, p))
        End While
        Eng.InProc = True
        Try
            If procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Dim args As New Dictionary(Of String, List(Of Tok))(StringComparer.OrdinalIgnoreCase)
                For i = 2 To names.Count - 1 : args(names(i)) = New List(Of Tok) From {Lit(vals(i))} : Next
                ok = Eng.RunBatch(Subst(Lex(CStr(vals(0))), args))
            Else
                Dim t As New List(Of Tok) From {New Tok("W"c, "EXEC"), Name(procName)}
                For i = 0 To names.Count - 1
                    If i > 0 Then t.Add(New Tok("P"c, ","))
                    t.Add(New Tok("V"c, names(i))) : t.Add(New Tok("P"c, "=")) : t.Add(Lit(vals(i)))
                Next
                ok = Eng.RunBatch(t)
            End If
        Finally
            Eng.InProc = False
        End Try
        w.DoneProc(If(ok, 0, 2))
    End Sub

    ' A parameter's TYPE_INFO and value.
    Private Function ReadValue(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p), n As Integer
        p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                n = m(p + 1) : p += 2
                If n = 0 Then Return DBNull.Value
                Dim v As Object
                Select Case t
                    Case &H26 : v = If(n = 1, CLng(m(p)), If(n = 2, CLng(BitConverter.ToInt16(m, p)), If(n = 4, CLng(BitConverter.ToInt32(m, p)), BitConverter.ToInt64(m, p))))
                    Case &H68 : v = m(p) <> 0
                    Case &H6D : v = If(n = 4, CDbl(BitConverter.ToSingle(m, p)), BitConverter.ToDouble(m, p))
                    Case &H6E : v = If(n = 4, BitConverter.ToInt32(m, p), (CLng(BitConverter.ToInt32(m, p)) << 32) Or BitConverter.ToUInt32(m, p + 4)) / 10000D
                    Case &H6F
                        If n = 4 Then
                            v = New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, p)).AddMinutes(BitConverter.ToUInt16(m, p + 2))
                        Else
                            v = New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(m, p)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, p + 4) / 0.3))
                        End If
                    Case Else
                        Dim g(15) As Byte : Buffer.BlockCopy(m, p, g, 0, 16) : v = New Guid(g)
                End Select
                p += n
                Return v
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim scale = m(p + 2)
                n = m(p + 3) : p += 4
                If n = 0 Then Return DBNull.Value
                Dim x As Decimal = 0
                For i = n - 1 To 1 Step -1 : x = x * 256D + m(p + i) : Next
                For i = 1 To scale : x /= 10D : Next
                If m(p) = 0 Then x = -x
                p += n
                Return x
            Case &H28, &H29, &H2A, &H2B ' DATE TIME DATETIME2 DATETIMEOFFSET
                Dim scale = 0
                If t <> &H28 Then scale = m(p) : p += 1
                n = m(p) : p += 1
                If n = 0 Then Return DBNull.Value
                Dim tl = If(t = &H28, 0, If(scale <= 2, 3, If(scale <= 4, 4, 5))), ticks As Long = 0, d = New Date(1, 1, 1)
                For i = tl - 1 To 0 Step -1 : ticks = ticks * 256 + m(p + i) : Next
                For i = scale To 6 : ticks *= 10 : Next
                If t <> &H29 Then d = d.AddDays(m(p + tl) Or (CInt(m(p + tl + 1)) << 8) Or (CInt(m(p + tl + 2)) << 16))
                p += n
                Return If(t = &H29, CObj(TimeSpan.FromTicks(ticks)), CObj(d.AddTicks(ticks)))
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' NVARCHAR VARCHAR NCHAR CHAR VARBINARY BINARY
                Dim max = BitConverter.ToUInt16(m, p), data As Byte()
                p += If(t = &HA5 OrElse t = &HAD, 2, 7) ' max length, collation
                If max = &HFFFF Then ' PLP: (max) types
                    Dim total = BitConverter.ToUInt64(m, p), ms As New MemoryStream
                    p += 8
                    If total = UInt64.MaxValue Then Return DBNull.Value
                    Do
                        n = BitConverter.ToInt32(m, p) : p += 4
                        If n = 0 Then Exit Do
                        ms.Write(m, p, n) : p += n
                    Loop
                    data = ms.ToArray()
                Else
                    n = BitConverter.ToUInt16(m, p) : p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    data = New Byte(n - 1) {} : Buffer.BlockCopy(m, p, data, 0, n) : p += n
                End If
                Return Decode(t, data)
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                p += If(t = &H22, 4, 9)
                n = BitConverter.ToInt32(m, p) : p += 4
                If n = -1 Then Return DBNull.Value
                Dim data(n - 1) As Byte
                Buffer.BlockCopy(m, p, data, 0, n) : p += n
                Return Decode(t, data)
        End Select
        Throw New NotSupportedException("parameter type 0x" & Hex(t))
    End Function
    Private Shared Function Decode(t As Byte, data As Byte()) As Object
        If t = &HE7 OrElse t = &HEF OrElse t = &H63 Then Return Encoding.Unicode.GetString(data)
        If t = &HA5 OrElse t = &HAD OrElse t = &H22 Then Return data
        Try
            ' Varchar text is read as code page 1252 whatever collation the parameter carries,
            ' where SQL Server uses the collation's code page.
            Return Encoding.GetEncoding(1252).GetString(data)
        Catch
            Return Encoding.GetEncoding(28591).GetString(data)
        End Try
    End Function

    ' Transaction manager: begin (5), commit (7), rollback (8) on this connection's SQLite.
    Private Sub Tm(m As Byte(), w As TokenWriter)
        Dim rt = BitConverter.ToUInt16(m, SkipHeaders(m)), none = TokenWriter.BBytes(New Byte() {})
        Try
            ' Only begin, commit and rollback are handled. The isolation level and name in a begin
            ' request are not read, and any other request type gets a plain DONE. SQL Server
            ' applies the isolation level and serves the other request types.
            Select Case rt
                Case 5
                    Eng.Exec("BEGIN IMMEDIATE") : InTran = True : TranId += 1
                    w.Env(8, TokenWriter.BBytes(BitConverter.GetBytes(TranId)), none)
                Case 7
                    Eng.Exec("COMMIT") : InTran = False
                    w.Env(9, none, TokenWriter.BBytes(BitConverter.GetBytes(TranId)))
                Case 8
                    Rollback()
                    w.Env(10, none, TokenWriter.BBytes(BitConverter.GetBytes(TranId)))
            End Select
            w.Done(0, 0, 0)
        Catch ex As Exception
            w.Fail(ex.Message.Replace(vbCr, "").Replace(vbLf, " ")) : w.Done(2, 0, 0)
        End Try
    End Sub
    Private Sub Rollback()
        InTran = False
        Try
            Eng.Exec("ROLLBACK")
        Catch ' nothing was open
        End Try
    End Sub
End Class
