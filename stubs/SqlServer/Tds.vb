' Stands in for SQL Server: one client connection speaking the part of TDS 7.4 that System.Data.SqlClient uses.

Public Class Session
    Private Shared NextSpid As Integer = 50
    Private ReadOnly Client As TcpClient
    Private ReadOnly S As NetworkStream
    Private ReadOnly ConnStr As String
    Private ReadOnly Spid As Integer
    Private E As Engine
    Private LoginDb As String = ""
    Private PacketSize As Integer = 4096
    Private TxId As Long
    Private ReadOnly Out As New MemoryStream
    Private LastDone As Integer = -1
    Private Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}

    Public Sub New(c As TcpClient, connStr As String)
        Client = c : S = c.GetStream() : Me.ConnStr = connStr
        Spid = Threading.Interlocked.Increment(NextSpid)
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim p = ReadMessage(type, status)
                If p Is Nothing Then Exit Do
                If (status And &H18) <> 0 AndAlso E IsNot Nothing Then ResetConnection()
                Select Case type
                    Case &H12 : Prelogin()
                    Case &H10 : Login(p)
                    Case 1
                        Dim h = BitConverter.ToInt32(p, 0)
                        ExecBatch(Encoding.Unicode.GetString(p, h, p.Length - h), Nothing, False)
                    Case 3 : Rpc(p)
                    Case &HE : TransactionRequest(p)
                    ' Each request runs to completion before the next message is read, so an
                    ' attention only gets its acknowledging DONE here, whereas SQL Server cancels
                    ' the request that is still running.
                    Case 6 : Done(&HFD, &H20, 0, 0)                          ' attention
                End Select
                Send()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            If E IsNot Nothing Then E.Dispose()
            Client.Close()
        End Try
    End Sub

    ' ---------- requests ----------

    Private Sub Prelogin()
        ' VERSION, ENCRYPTION = 2 (ENCRYPT_NOT_SUP), INSTOPT, THREADID, MARS = 0
        B(0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF, 16, 0, 0, 0, 0, 0, 2, 0, 0)
    End Sub

    Private Sub Login(p As Byte())
        Dim size = BitConverter.ToInt32(p, 8)
        If size >= 512 Then PacketSize = Math.Min(size, 32767)
        ' Only the database name is taken from the login, and the user name and password are not
        ' checked, unlike SQL Server, which refuses a login whose credentials fail.
        LoginDb = Encoding.Unicode.GetString(p, BitConverter.ToUInt16(p, 68), BitConverter.ToUInt16(p, 70) * 2)
        Try
            E = New Engine(ConnStr)
            E.Use(LoginDb)
        Catch ex As Exception
            ErrorToken("Login failed: " & ex.Message, 18456, 14)
            Done(&HFD, 2, 0, 0)
            Return
        End Try
        EnvChange(1, Bv(LoginDb), Bv("master"))
        EnvChange(7, Cat({5}, Collation), {0})
        Token(&HAD, Cat({1, &H74, 0, 0, 4}, Bv("Microsoft SQL Server"), {16, 0, 0, 0}))
        EnvChange(4, Bv(PacketSize.ToString()), Bv(PacketSize.ToString()))
        Done(&HFD, 0, 0, 0)
    End Sub

    ''' <summary>A pooled connection reused: what is open is rolled back and the login's database restored.</summary>
    Private Sub ResetConnection()
        ' Only the open transaction and the current database are reset here, whereas SQL Server's
        ' reset also restores session state such as SET options and drops temporary tables.
        Try
            If E.InTx Then E.EndTx(False)
            If E.Db <> LoginDb Then E.Use(LoginDb)
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub Rpc(p As Byte())
        Dim i = BitConverter.ToInt32(p, 0)
        Dim nl = BitConverter.ToUInt16(p, i) : i += 2
        Dim proc As String
        If nl = &HFFFF Then
            proc = BitConverter.ToUInt16(p, i).ToString() : i += 2
        Else
            proc = Encoding.Unicode.GetString(p, i, nl * 2) : i += nl * 2
        End If
        i += 2                                                                ' option flags
        Dim names As New List(Of String), vals As New List(Of Object)
        Try
            While i < p.Length
                Dim n = p(i)
                ' The parameter status byte is skipped, so OUTPUT parameters get no RETURNVALUE
                ' token back, unlike SQL Server.
                names.Add(Encoding.Unicode.GetString(p, i + 1, n * 2)) : i += 1 + n * 2 + 1   ' name, status
                vals.Add(ReadValue(p, i))
            End While
            ' Only sp_executesql, by name or as procedure id 10, is run, whereas SQL Server runs
            ' any stored procedure that exists.
            If vals.Count = 0 OrElse (proc <> "10" AndAlso Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) Then
                Throw New Exception("Could not find stored procedure '" & proc & "'.")
            End If
        Catch ex As Exception
            ErrorToken(ex.Message, 50000, 16)
            Done(&HFE, 2, 0, 0)
            Return
        End Try
        Dim prms As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For k = 2 To vals.Count - 1
            prms(names(k)) = vals(k)
        Next
        ExecBatch(Convert.ToString(vals(0)), prms, True)
    End Sub

    Private Sub ExecBatch(sql As String, prms As Dictionary(Of String, Object), rpc As Boolean)
        Dim tok As Byte = If(rpc, &HFF, &HFD)
        Try
            E.RunBatch(sql, prms, Sub(r) WriteResult(r, tok))
            If rpc Then
                B(&H79) : I32(0)                                              ' RETURNSTATUS
                Done(&HFE, 0, 0, 0)
            ElseIf LastDone >= 0 Then
                Out.GetBuffer()(LastDone) = Out.GetBuffer()(LastDone) And CByte(&HFE)  ' the last DONE: no DONE_MORE
            Else
                Done(&HFD, 0, 0, 0)
            End If
        Catch ex As Exception
            ' Every error goes out as number 50000, class 16, whatever failed, whereas SQL Server
            ' sends each error's own number and severity.
            ErrorToken(If(TypeOf ex Is PostgresException, CType(ex, PostgresException).MessageText, ex.Message), 50000, 16)
            Done(If(rpc, &HFE, &HFD), 2, 0, 0)
        End Try
    End Sub

    Private Sub TransactionRequest(p As Byte())
        Dim req = BitConverter.ToUInt16(p, BitConverter.ToInt32(p, 0))
        Try
            Select Case req
                Case 5                                                        ' TM_BEGIN_XACT
                    E.BeginTx() : TxId += 1
                    EnvChange(8, Cat({8}, BitConverter.GetBytes(TxId)), {0})
                Case 7, 8                                                     ' TM_COMMIT_XACT, TM_ROLLBACK_XACT
                    If req = 7 AndAlso Not E.InTx Then Throw New Exception("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                    If E.InTx Then E.EndTx(req = 7)
                    EnvChange(If(req = 7, 9, 10), {0}, Cat({8}, BitConverter.GetBytes(TxId)))
                Case Else
                    ' Save points and the other transaction manager requests that SQL Server
                    ' handles are refused here.
                    Throw New Exception("Transaction manager request " & req & " is not supported.")
            End Select
            Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            ErrorToken(ex.Message, 50000, 16)
            Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    ''' <summary>Reads one RPC parameter's TYPE_INFO and value.</summary>
    Private Shared Function ReadValue(p As Byte(), ByRef i As Integer) As Object
        Dim t = p(i) : i += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24                          ' INTN BITN FLTN MONEYN DATETIMN GUID
                i += 1
                Dim l = p(i) : i += 1
                If l = 0 Then Return DBNull.Value
                Dim v As Object
                Select Case t
                    Case &H26 : v = If(l = 1, p(i), If(l = 2, BitConverter.ToInt16(p, i), If(l = 4, BitConverter.ToInt32(p, i), BitConverter.ToInt64(p, i))))
                    Case &H68 : v = p(i) <> 0
                    Case &H6D : v = If(l = 4, CDbl(BitConverter.ToSingle(p, i)), BitConverter.ToDouble(p, i))
                    Case &H6E : v = If(l = 4, BitConverter.ToInt32(p, i), (CLng(BitConverter.ToInt32(p, i)) << 32) Or BitConverter.ToUInt32(p, i + 4)) / 10000D
                    Case &H6F : v = New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(p, i)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(p, i + 4) * 10 / 3.0))
                    Case Else : v = New Guid(p.AsSpan(i, 16))
                End Select
                i += l : Return v
            Case &H6A, &H6C                                                   ' DECIMALN NUMERICN
                Dim sc = p(i + 2) : i += 3
                Dim l = p(i) : i += 1
                If l = 0 Then Return DBNull.Value
                Dim m(3) As Integer
                Buffer.BlockCopy(p, i + 1, m, 0, l - 1)
                Dim v = New Decimal(m(0), m(1), m(2), p(i) = 0, sc)
                i += l : Return v
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD                          ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim max = BitConverter.ToUInt16(p, i) : i += 2
                If t <> &HA5 AndAlso t <> &HAD Then i += 5                   ' collation
                Dim data As Byte()
                If max = &HFFFF Then                                          ' PLP
                    If BitConverter.ToUInt64(p, i) = ULong.MaxValue Then i += 8 : Return DBNull.Value
                    i += 8
                    Dim ms As New MemoryStream
                    Do
                        Dim cl = BitConverter.ToInt32(p, i) : i += 4
                        If cl = 0 Then Exit Do
                        ms.Write(p, i, cl) : i += cl
                    Loop
                    data = ms.ToArray()
                Else
                    Dim l = BitConverter.ToUInt16(p, i) : i += 2
                    If l = &HFFFF Then Return DBNull.Value
                    data = p.AsSpan(i, l).ToArray() : i += l
                End If
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                If t = &HA7 OrElse t = &HAF Then Return Encoding.Latin1.GetString(data)
                Return data
            Case &H28, &H2A, &H2B                                             ' DATEN DATETIME2N DATETIMEOFFSETN
                Dim sc As Integer = 0
                If t <> &H28 Then sc = p(i) : i += 1
                Dim l = p(i) : i += 1
                If l = 0 Then Return DBNull.Value
                Dim tl = If(t = &H28, 0, If(sc <= 2, 3, If(sc <= 4, 4, 5)))
                Dim tm As Long = 0
                For k = tl - 1 To 0 Step -1
                    tm = tm * 256 + p(i + k)
                Next
                Dim days = p(i + tl) + p(i + tl + 1) * 256 + p(i + tl + 2) * 65536
                Dim v = New DateTime(1, 1, 1).AddDays(days).AddTicks(tm * CLng(10 ^ (7 - sc)))
                i += l : Return v
        End Select
        ' Parameter types outside these, such as TIME, XML or table-valued parameters, are refused
        ' here, although SQL Server accepts them.
        Throw New NotSupportedException("The parameter type 0x" & t.ToString("X2") & " is not supported.")
    End Function

    ' ---------- responses ----------

    Private Sub WriteResult(r As Result, tok As Byte)
        If r.Db IsNot Nothing Then
            EnvChange(1, Bv(r.Db), Bv(r.OldDb))
            LastDone = CInt(Out.Position) + 1 : Done(tok, 1, 0, 0)
            Return
        End If
        If r.Rows IsNot Nothing Then WriteRows(r)
        LastDone = CInt(Out.Position) + 1
        Done(tok, &H11, r.Cmd, r.Count)                                       ' DONE_MORE | DONE_COUNT
    End Sub

    ''' <summary>COLMETADATA and ROWs: INTN, BITN, DECIMALN, FLTN, DATETIMN, else NVARCHAR (4000, or MAX as PLP).</summary>
    Private Sub WriteRows(r As Result)
        Dim n = r.Cols.Length
        Dim kind(n - 1) As Char, scale(n - 1) As Integer, plp(n - 1) As Boolean
        For k = 0 To n - 1
            Dim ty = r.Types(k)
            ' Column types outside this list, such as Guid or byte arrays, go out as NVARCHAR
            ' text, where SQL Server sends uniqueidentifier or varbinary columns, and DateTime
            ' always goes out as the older datetime type, rounded to 1/300 second.
            kind(k) = If(ty Is GetType(Integer), "i"c, If(ty Is GetType(Long), "l"c, If(ty Is GetType(Short), "h"c, If(ty Is GetType(Boolean), "b"c,
                      If(ty Is GetType(Decimal), "d"c, If(ty Is GetType(Double) OrElse ty Is GetType(Single), "f"c, If(ty Is GetType(DateTime), "t"c, "s"c)))))))
            For Each row In r.Rows
                Dim v = row(k)
                If TypeOf v Is DBNull Then Continue For
                If kind(k) = "d"c Then scale(k) = Math.Max(scale(k), (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF)
                If kind(k) = "s"c AndAlso Engine.AsText(v).Length > 4000 Then plp(k) = True
            Next
        Next
        B(&H81) : U16(n)
        For k = 0 To n - 1
            ' Every column is flagged nullable whatever its source allows, unlike SQL Server,
            ' which marks NOT NULL columns as non-nullable.
            I32(0) : U16(1)                                                   ' user type, flags: nullable
            Select Case kind(k)
                Case "i"c : B(&H26, 4)
                Case "l"c : B(&H26, 8)
                Case "h"c : B(&H26, 2)
                Case "b"c : B(&H68, 1)
                Case "d"c : B(&H6A, 17, 38, CByte(scale(k)))
                Case "f"c : B(&H6D, 8)
                Case "t"c : B(&H6F, 8)
                Case Else : B(&HE7) : U16(If(plp(k), &HFFFF, 8000)) : B(Collation)
            End Select
            B(Bv(r.Cols(k)))
        Next
        For Each row In r.Rows
            B(&HD1)
            For k = 0 To n - 1
                Dim v = row(k)
                If TypeOf v Is DBNull Then
                    If kind(k) <> "s"c Then
                        B(0)
                    ElseIf plp(k) Then
                        I64(-1)
                    Else
                        U16(&HFFFF)
                    End If
                    Continue For
                End If
                Select Case kind(k)
                    Case "i"c : B(4) : I32(CInt(v))
                    Case "l"c : B(8) : I64(CLng(v))
                    Case "h"c : B(2) : U16(CShort(v) And &HFFFF)
                    Case "b"c : B(1, If(CBool(v), 1, 0))
                    Case "f"c : B(8) : B(BitConverter.GetBytes(CDbl(v)))
                    Case "d"c
                        Dim sd = SqlDecimal.ConvertToPrecScale(New SqlDecimal(CDec(v)), 38, scale(k))
                        B(17, If(sd.IsPositive, 1, 0))
                        For Each part In sd.Data : I32(part) : Next
                    Case "t"c
                        Dim d = CDate(v)
                        Dim days = (d.Date - New DateTime(1900, 1, 1)).Days
                        Dim ticks = CLng(Math.Round((d - d.Date).Ticks / 10000.0 * 0.3))
                        If ticks >= 25920000 Then days += 1 : ticks = 0
                        B(8) : I32(days) : I32(CInt(ticks))
                    Case Else
                        Dim u = Encoding.Unicode.GetBytes(Engine.AsText(v))
                        If plp(k) Then
                            I64(u.Length)
                            If u.Length > 0 Then I32(u.Length) : B(u)
                            I32(0)
                        Else
                            U16(u.Length) : B(u)
                        End If
                End Select
            Next
        Next
    End Sub

    Private Sub Done(tok As Byte, status As Integer, cmd As Integer, count As Long)
        B(tok) : U16(status) : U16(cmd) : I64(count)
    End Sub

    Private Sub ErrorToken(msg As String, number As Integer, cls As Byte)
        Token(&HAA, Cat(BitConverter.GetBytes(number), {1, cls}, BitConverter.GetBytes(CUShort(msg.Length)), Encoding.Unicode.GetBytes(msg),
                        Bv("TORVAREX"), Bv(""), BitConverter.GetBytes(1)))
    End Sub

    Private Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte())
        Token(&HE3, Cat({type}, newValue, oldValue))
    End Sub

    Private Sub Token(type As Byte, body As Byte())
        B(type) : U16(body.Length) : B(body)
    End Sub

    Private Sub B(ParamArray v As Byte())
        Out.Write(v, 0, v.Length)
    End Sub
    Private Sub U16(v As Integer)
        B(CByte(v And 255), CByte((v >> 8) And 255))
    End Sub
    Private Sub I32(v As Integer)
        B(BitConverter.GetBytes(v))
    End Sub
    Private Sub I64(v As Long)
        B(BitConverter.GetBytes(v))
    End Sub

    ''' <summary>B_VARCHAR: length in characters, then UTF-16.</summary>
    Private Shared Function Bv(s As String) As Byte()
        Return Cat({CByte(s.Length)}, Encoding.Unicode.GetBytes(s))
    End Function

    Private Shared Function Cat(ParamArray parts As Byte()()) As Byte()
        Dim ms As New MemoryStream
        For Each x In parts
            ms.Write(x, 0, x.Length)
        Next
        Return ms.ToArray()
    End Function

    ' ---------- packets ----------

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream
        Dim first = True
        Do
            Dim h = ReadBytes(8)
            If h Is Nothing Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim body = ReadBytes(h(2) * 256 + h(3) - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadBytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim k = S.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    ''' <summary>Sends what was written as type 4 (tabular result) packets of the negotiated size.</summary>
    Private Sub Send()
        Dim data = Out.ToArray()
        Out.SetLength(0) : LastDone = -1
        Dim pos = 0, id = 1
        While pos < data.Length
            Dim n = Math.Min(PacketSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            S.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), CByte(Spid >> 8), CByte(Spid And 255), CByte(id And 255), 0}, 0, 8)
            S.Write(data, pos, n)
            pos += n : id += 1
        End While
    End Sub
End Class
