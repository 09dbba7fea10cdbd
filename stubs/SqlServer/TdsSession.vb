' A stand-in for SQL Server (a TDS server on SQLite) written for this project; it is not Microsoft's code.
' TdsSession: one client connection. Reads TDS packets (PRELOGIN, LOGIN7, SQL batch, RPC,
' transaction manager, attention), hands the SQL to a SqlEngine and writes the answer as TDS tokens.

Namespace SqlServer

    ' Builds the body of a response: little-endian numbers and UCS-2 text.
    Public Class TokenWriter
        Public ReadOnly Buf As New MemoryStream()

        Public Sub U8(ByVal v As Integer)
            Buf.WriteByte(CByte(v And &HFF))
        End Sub
        Public Sub U16(ByVal v As Integer)
            U8(v) : U8(v >> 8)
        End Sub
        Public Sub I32(ByVal v As Integer)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub I64(ByVal v As Long)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub Bytes(ByVal b As Byte())
            Buf.Write(b, 0, b.Length)
        End Sub
        ' B_VARCHAR: a byte count of characters, then UCS-2.
        Public Sub BVarChar(ByVal s As String)
            U8(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub
        ' US_VARCHAR: a two-byte count of characters, then UCS-2.
        Public Sub USVarChar(ByVal s As String)
            U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub
        ' A token whose body is preceded by its two-byte length.
        Public Sub Sized(ByVal token As Integer, ByVal body As TokenWriter)
            U8(token) : U16(CInt(body.Buf.Length)) : Bytes(body.Buf.ToArray())
        End Sub
        Public Function ToArray() As Byte()
            Return Buf.ToArray()
        End Function
    End Class

    Public Class TdsSession

        Private Const PKT_BATCH As Integer = 1, PKT_RPC As Integer = 3, PKT_REPLY As Integer = 4
        Private Const PKT_ATTENTION As Integer = 6, PKT_TM As Integer = 14, PKT_LOGIN As Integer = 16, PKT_PRELOGIN As Integer = 18
        Private Const TOK_DONE As Integer = &HFD, TOK_DONEPROC As Integer = &HFE, TOK_DONEINPROC As Integer = &HFF
        Private Const DONE_MORE As Integer = &H1, DONE_ERROR As Integer = &H2, DONE_COUNT As Integer = &H10, DONE_ATTN As Integer = &H20
        Private Const CMD_SELECT As Integer = &HC1
        ' Latin1_General_CI_AS: LCID 0x0409, flags, sort id 0x34.
        Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

        Private Shared nextSpid As Integer = 51
        Private Shared nextTransaction As Long = 1

        Private ReadOnly client As TcpClient
        Private ReadOnly stream As NetworkStream
        Private ReadOnly spid As Integer
        Private packetSize As Integer = 4096
        Private engine As SqlEngine
        Private transactionId As Long

        Public Sub New(ByVal c As TcpClient)
            client = c
            stream = c.GetStream()
            spid = Interlocked.Increment(nextSpid)
        End Sub

        Public Sub Run()
            Try
                Do
                    Dim type As Integer = 0
                    Dim data As Byte() = ReadMessage(type)
                    If data Is Nothing Then Exit Do
                    If type = PKT_PRELOGIN Then
                        Send(PreloginReply())
                    ElseIf type = PKT_LOGIN Then
                        If Not Login(data) Then Exit Do
                    ElseIf engine Is Nothing Then
                        Exit Do
                    ElseIf type = PKT_BATCH Then
                        Dim sql As String = Encoding.Unicode.GetString(data, HeadersEnd(data), data.Length - HeadersEnd(data))
                        Send(Reply(engine.Execute(sql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)), False, ""))
                    ElseIf type = PKT_RPC Then
                        Rpc(data)
                    ElseIf type = PKT_TM Then
                        TransactionRequest(data)
                    ElseIf type = PKT_ATTENTION Then
                        ' Each request is fully answered before the next is read, so an attention
                        ' here only gets a DONE with the attention bit; nothing is cancelled,
                        ' whereas SQL Server stops the batch that is still running.
                        Dim w As New TokenWriter()
                        Done(w, TOK_DONE, DONE_ATTN, 0, 0)
                        Send(w.ToArray())
                    End If
                Loop
            Catch ex As IOException
            Catch ex As SocketException
            Catch ex As Exception
                Console.Error.WriteLine("session " & spid & ": " & ex.ToString())
            Finally
                If engine IsNot Nothing Then engine.Close()
                client.Close()
            End Try
        End Sub

        ' ---- Packets ----

        ' Reads one message, joining packets until the end-of-message bit. Nothing when the client left.
        Private Function ReadMessage(ByRef type As Integer) As Byte()
            Dim msg As New MemoryStream()
            Do
                Dim header As Byte() = ReadExactly(8)
                If header Is Nothing Then Return Nothing
                type = header(0)
                Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
                Dim payload As Byte() = ReadExactly(length - 8)
                If payload Is Nothing Then Return Nothing
                msg.Write(payload, 0, payload.Length)
                ' Status bit 1 ends the message; the reset-connection bits (8, 16) are ignored.
                If (header(1) And 1) <> 0 Then Return msg.ToArray()
            Loop
        End Function

        Private Function ReadExactly(ByVal count As Integer) As Byte()
            Dim b(count - 1) As Byte
            Dim got As Integer = 0
            While got < count
                Dim n As Integer = stream.Read(b, got, count - got)
                If n <= 0 Then Return Nothing
                got += n
            End While
            Return b
        End Function

        ' Sends a reply, split into packets no larger than the negotiated packet size.
        Private Sub Send(ByVal data As Byte())
            Dim room As Integer = packetSize - 8
            Dim pos As Integer = 0
            Dim packetId As Integer = 1
            Do
                Dim n As Integer = Math.Min(room, data.Length - pos)
                Dim last As Boolean = (pos + n >= data.Length)
                Dim pkt(n + 7) As Byte
                pkt(0) = PKT_REPLY
                pkt(1) = If(last, CByte(1), CByte(0))
                pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
                pkt(4) = CByte((spid >> 8) And &HFF) : pkt(5) = CByte(spid And &HFF)
                pkt(6) = CByte(packetId And &HFF) : pkt(7) = 0
                Array.Copy(data, pos, pkt, 8, n)
                stream.Write(pkt, 0, pkt.Length)
                pos += n
                packetId += 1
                If last Then Exit Do
            Loop
            stream.Flush()
        End Sub

        ' Requests of TDS 7.2 and later start with ALL_HEADERS, whose first four bytes are its length.
        Private Shared Function HeadersEnd(ByVal data As Byte()) As Integer
            If data.Length < 4 Then Return 0
            Return BitConverter.ToInt32(data, 0)
        End Function

        ' ---- PRELOGIN and LOGIN7 ----

        Private Function PreloginReply() As Byte()
            ' Options VERSION, ENCRYPTION, INSTOPT, MARS: 5 bytes each, then 0xFF, then the values.
            Dim w As New TokenWriter()
            Dim offset As Integer = 4 * 5 + 1
            Dim lengths As Integer() = {6, 1, 1, 1}
            Dim ids As Integer() = {0, 1, 2, 4}
            For i As Integer = 0 To 3
                w.U8(ids(i))
                w.U8(offset >> 8) : w.U8(offset And &HFF)
                w.U8(0) : w.U8(lengths(i))
                offset += lengths(i)
            Next
            w.U8(&HFF)
            w.Bytes(New Byte() {11, 0, &HC, &H38, 0, 0}) ' version 11.0.3128
            w.U8(2) ' encryption not supported: no TLS at all
            w.U8(0) ' INSTOPT: the instance matches
            w.U8(0) ' MARS off
            Return w.ToArray()
        End Function

        Private Shared Function LoginText(ByVal data As Byte(), ByVal at As Integer) As String
            Dim offset As Integer = BitConverter.ToUInt16(data, at)
            Dim chars As Integer = BitConverter.ToUInt16(data, at + 2)
            Return Encoding.Unicode.GetString(data, offset, chars * 2)
        End Function

        Private Function Login(ByVal data As Byte()) As Boolean
            Dim asked As Integer = BitConverter.ToInt32(data, 8)
            Dim user As String = LoginText(data, 40)
            ' The password is sent with each byte's nibbles swapped and XORed with 0xA5.
            Dim pwOffset As Integer = BitConverter.ToUInt16(data, 44)
            Dim pwBytes(BitConverter.ToUInt16(data, 46) * 2 - 1) As Byte
            For i As Integer = 0 To pwBytes.Length - 1
                Dim b As Integer = data(pwOffset + i) Xor &HA5
                pwBytes(i) = CByte(((b << 4) And &HF0) Or (b >> 4))
            Next
            Dim password As String = Encoding.Unicode.GetString(pwBytes)
            Dim database As String = LoginText(data, 68)
            If database.Trim() = "" Then database = "master"

            Dim w As New TokenWriter()
            If Not String.Equals(user, Program.LoginUser, StringComparison.OrdinalIgnoreCase) OrElse password <> Program.LoginPassword Then
                ErrorToken(w, 18456, 14, "Login failed for user '" & user & "'.", "")
                Done(w, TOK_DONE, DONE_ERROR, 0, 0)
                Send(w.ToArray())
                Return False
            End If
            ' A size the client asks for outside 512 to 32767 is ignored and 4096 stays, so the
            ' ENVCHANGE below may report a size other than the one requested.
            If asked >= 512 AndAlso asked <= 32767 Then packetSize = asked

            Try
                engine = New SqlEngine(Program.DatabasePath(database))
            Catch ex As Exception
                ErrorToken(w, 4060, 11, "Cannot open database """ & database & """ requested by the login. " & ex.Message, "")
                Done(w, TOK_DONE, DONE_ERROR, 0, 0)
                Send(w.ToArray())
                Return False
            End Try

            Dim env As New TokenWriter()
            env.U8(1) : env.BVarChar(database) : env.BVarChar("master")
            w.Sized(&HE3, env)
            env = New TokenWriter()
            env.U8(7) : env.U8(5) : env.Bytes(Collation) : env.U8(0)
            w.Sized(&HE3, env)
            env = New TokenWriter()
            env.U8(4) : env.BVarChar(packetSize.ToString()) : env.BVarChar(packetSize.ToString())
            w.Sized(&HE3, env)
            Dim ack As New TokenWriter()
            ack.U8(1)
            ' The TDS version in LOGINACK is always 7.4 (0x74000004), whatever the client sent in
            ' LOGIN7, while SQL Server answers with the version it agrees on with the client.
            ack.Bytes(New Byte() {&H74, 0, 0, 4})
            ack.BVarChar("Microsoft SQL Server")
            ack.Bytes(New Byte() {11, 0, &HC, &H38})
            w.Sized(&HAD, ack)
            Done(w, TOK_DONE, 0, 0, 0)
            Send(w.ToArray())
            Return True
        End Function

        ' ---- Tokens ----

        Private Shared Sub Done(ByVal w As TokenWriter, ByVal token As Integer, ByVal status As Integer, ByVal curCmd As Integer, ByVal count As Long)
            w.U8(token) : w.U16(status) : w.U16(curCmd) : w.I64(count)
        End Sub

        Private Shared Sub ErrorToken(ByVal w As TokenWriter, ByVal number As Integer, ByVal severity As Integer, ByVal message As String, ByVal proc As String)
            Dim e As New TokenWriter()
            e.I32(number) : e.U8(1) : e.U8(severity)
            e.USVarChar(message)
            e.BVarChar(Environment.MachineName)
            e.BVarChar(proc)
            ' The state is always 1 and the line number is always 1, for every error this stub
            ' reports.
            e.I32(1)
            w.Sized(&HAA, e)
        End Sub

        ' Result sets, each closed by DONE (batch) or DONEINPROC (RPC), then DONE or DONEPROC.
        Private Function Reply(ByVal res As ExecResult, ByVal rpc As Boolean, ByVal proc As String) As Byte()
            Dim w As New TokenWriter()
            For Each rs As ResultSet In res.Sets
                WriteResultSet(w, rs)
                Done(w, If(rpc, TOK_DONEINPROC, TOK_DONE), DONE_MORE Or DONE_COUNT, CMD_SELECT, rs.Rows.Count)
            Next
            ' RPC replies carry no RETURNSTATUS or RETURNVALUE tokens, unlike SQL Server, which
            ' sends the procedure's return status and any output parameter values before DONEPROC.
            Dim final As Integer = If(rpc, TOK_DONEPROC, TOK_DONE)
            If res.ErrorText IsNot Nothing Then
                ErrorToken(w, res.ErrorNumber, 16, res.ErrorText, proc)
                Done(w, final, DONE_ERROR, 0, 0)
            ElseIf res.RecordsAffected >= 0 Then
                Done(w, final, DONE_COUNT, 0, res.RecordsAffected)
            Else
                Done(w, final, 0, 0, 0)
            End If
            Return w.ToArray()
        End Function

        Private Shared Sub WriteResultSet(ByVal w As TokenWriter, ByVal rs As ResultSet)
            w.U8(&H81) : w.U16(rs.Names.Length)
            For i As Integer = 0 To rs.Names.Length - 1
                w.I32(0) ' user type
                w.U16(1) ' flags: nullable
                Select Case rs.Kinds(i)
                    Case ColKind.Whole : w.U8(&H26) : w.U8(8)
                    Case ColKind.Float : w.U8(&H6D) : w.U8(8)
                    Case ColKind.Stamp : w.U8(&H6F) : w.U8(8)
                    ' Columns are described only by the engine's kind, so every column that is not
                    ' a number or a stamp goes out as NVARCHAR(4000) with this collation. Whole
                    ' numbers always go out as 8-byte integers, whatever type the column was
                    ' declared with.
                    Case Else : w.U8(&HE7) : w.U16(8000) : w.Bytes(Collation)
                End Select
                w.BVarChar(rs.Names(i))
            Next
            For Each row As Object() In rs.Rows
                w.U8(&HD1)
                For i As Integer = 0 To row.Length - 1
                    Dim v As Object = row(i)
                    Dim isNull As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
                    Select Case rs.Kinds(i)
                        Case ColKind.Whole
                            If isNull Then
                                w.U8(0)
                            Else
                                w.U8(8) : w.I64(Convert.ToInt64(v))
                            End If
                        Case ColKind.Float
                            If isNull Then
                                w.U8(0)
                            Else
                                w.U8(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
                            End If
                        Case ColKind.Stamp
                            If isNull Then
                                w.U8(0)
                            Else
                                ' Days since 1900-01-01, then 1/300 seconds since midnight.
                                Dim d As DateTime = CDate(v)
                                w.U8(8)
                                w.I32(CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays))
                                w.I32(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                            End If
                        Case Else
                            If isNull Then
                                w.U16(&HFFFF)
                            Else
                                Dim b As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                                w.U16(b.Length) : w.Bytes(b)
                            End If
                    End Select
                Next
            Next
        End Sub

        ' ---- RPC ----

        Private Sub Rpc(ByVal data As Byte())
            Dim p As Integer = HeadersEnd(data)
            Dim nameLen As Integer = BitConverter.ToUInt16(data, p) : p += 2
            Dim procId As Integer = -1
            Dim procName As String = ""
            If nameLen = &HFFFF Then
                procId = BitConverter.ToUInt16(data, p) : p += 2
            Else
                procName = Encoding.Unicode.GetString(data, p, nameLen * 2) : p += nameLen * 2
            End If
            p += 2 ' option flags

            Dim positional As New List(Of Object)
            Dim named As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Try
                While p < data.Length AndAlso data(p) <> &H80 AndAlso data(p) <> &HFF
                    Dim len As Integer = data(p) : p += 1
                    Dim name As String = Encoding.Unicode.GetString(data, p, len * 2) : p += len * 2
                    ' The output-parameter bit in these flags is skipped, so a parameter marked
                    ' for output never gets a value back.
                    p += 1 ' status flags
                    Dim value As Object = ReadParam(data, p)
                    If name = "" Then
                        positional.Add(value)
                    Else
                        named(If(name.StartsWith("@"), name, "@" & name)) = value
                    End If
                End While
            Catch ex As Exception
                Send(Reply(New ExecResult() With {.ErrorText = "Could not read the RPC parameters: " & ex.Message}, True, procName))
                Return
            End Try

            Dim res As ExecResult
            procName = SqlEngine.CleanName(procName)
            If procId = 10 OrElse procName.ToLowerInvariant().EndsWith("sp_executesql") Then
                ' sp_executesql: the statement, the declarations, then the named values.
                procName = "sp_executesql"
                Dim sql As String = If(positional.Count > 0, Convert.ToString(positional(0)), "")
                res = engine.Execute(sql, named)
            ElseIf procId >= 0 Then
                ' Only procedure id 10 (sp_executesql) is served by id. SQL Server also runs the
                ' other well-known ids, such as sp_prepare and sp_execute.
                res = New ExecResult() With {.ErrorText = "Procedure id " & procId & " is not supported."}
            Else
                res = engine.CallProcedure(procName, named)
            End If
            Send(Reply(res, True, procName))
        End Sub

        ' Reads one parameter's TYPE_INFO and value, returning a String, Long, Double, Decimal or DBNull.
        Private Shared Function ReadParam(ByVal d As Byte(), ByRef p As Integer) As Object
            Dim type As Integer = d(p) : p += 1
            Select Case type
                Case &H30 : p += 1 : Return CLng(d(p - 1))                                 ' INT1
                Case &H32 : p += 1 : Return CLng(d(p - 1))                                 ' BIT
                Case &H34 : p += 2 : Return CLng(BitConverter.ToInt16(d, p - 2))           ' INT2
                Case &H38 : p += 4 : Return CLng(BitConverter.ToInt32(d, p - 4))           ' INT4
                Case &H7F : p += 8 : Return BitConverter.ToInt64(d, p - 8)                 ' INT8
                Case &H3B : p += 4 : Return CDbl(BitConverter.ToSingle(d, p - 4))          ' FLT4
                Case &H3E : p += 8 : Return BitConverter.ToDouble(d, p - 8)                ' FLT8
                Case &H26, &H68, &H6D                                                     ' INTN, BITN, FLTN
                    p += 1 ' max length
                    Dim len As Integer = d(p) : p += 1
                    p += len
                    If len = 0 Then Return DBNull.Value
                    If type = &H6D Then
                        If len = 4 Then Return CDbl(BitConverter.ToSingle(d, p - 4))
                        Return BitConverter.ToDouble(d, p - 8)
                    End If
                    Select Case len
                        Case 1 : Return CLng(d(p - 1))
                        Case 2 : Return CLng(BitConverter.ToInt16(d, p - 2))
                        Case 4 : Return CLng(BitConverter.ToInt32(d, p - 4))
                        Case Else : Return BitConverter.ToInt64(d, p - 8)
                    End Select
                Case &H6A, &H6C                                                           ' DECIMALN, NUMERICN
                    p += 2 ' max length, precision
                    Dim scale As Integer = d(p) : p += 1
                    Dim len As Integer = d(p) : p += 1
                    If len = 0 Then Return DBNull.Value
                    Dim negative As Boolean = (d(p) = 0)
                    Dim mag(15) As Byte
                    Array.Copy(d, p + 1, mag, 0, Math.Min(len - 1, 16))
                    p += len
                    Return New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), negative, CByte(scale))
                Case &HE7, &HEF, &HA7, &HAF                                               ' NVARCHAR, NCHAR, VARCHAR, CHAR
                    Dim maxLen As Integer = BitConverter.ToUInt16(d, p) : p += 2
                    p += 5 ' collation
                    Dim bytes As Byte()
                    If maxLen = &HFFFF Then
                        ' PLP: total length (all ones for NULL), then chunks ending with a zero-length one.
                        Dim total As ULong = BitConverter.ToUInt64(d, p) : p += 8
                        If total = ULong.MaxValue Then Return DBNull.Value
                        Dim ms As New MemoryStream()
                        Do
                            Dim chunk As Integer = BitConverter.ToInt32(d, p) : p += 4
                            If chunk = 0 Then Exit Do
                            ms.Write(d, p, chunk) : p += chunk
                        Loop
                        bytes = ms.ToArray()
                    Else
                        Dim len As Integer = BitConverter.ToUInt16(d, p) : p += 2
                        If len = &HFFFF Then Return DBNull.Value
                        bytes = New Byte(len - 1) {}
                        Array.Copy(d, p, bytes, 0, len) : p += len
                    End If
                    Return DecodeText(type, bytes)
                Case &H63, &H23                                                           ' NTEXT, TEXT
                    p += 4 ' max length
                    p += 5 ' collation
                    Dim len As Integer = BitConverter.ToInt32(d, p) : p += 4
                    If len = -1 Then Return DBNull.Value
                    Dim bytes(len - 1) As Byte
                    Array.Copy(d, p, bytes, 0, len) : p += len
                    Return DecodeText(type, bytes)
                Case Else
                    Throw New NotSupportedException("parameter type 0x" & type.ToString("X2") & " is not supported")
            End Select
        End Function

        Private Shared Function DecodeText(ByVal type As Integer, ByVal bytes As Byte()) As String
            If type = &HE7 OrElse type = &HEF OrElse type = &H63 Then Return Encoding.Unicode.GetString(bytes)
            Return Encoding.GetEncoding(1252).GetString(bytes)
        End Function

        ' ---- Transaction manager requests ----

        Private Sub TransactionRequest(ByVal data As Byte())
            Dim p As Integer = HeadersEnd(data)
            Dim request As Integer = BitConverter.ToUInt16(data, p)
            Dim w As New TokenWriter()
            Try
                Dim env As New TokenWriter()
                Select Case request
                    Case 5 ' begin: the new transaction's 8-byte descriptor
                        engine.RunPlain("BEGIN")
                        transactionId = Interlocked.Increment(nextTransaction)
                        env.U8(8) : env.U8(8) : env.I64(transactionId) : env.U8(0)
                    Case 7, 8 ' commit or rollback: the ended transaction's descriptor as the old value
                        engine.RunPlain(If(request = 7, "COMMIT", "ROLLBACK"))
                        env.U8(If(request = 7, 9, 10)) : env.U8(0) : env.U8(8) : env.I64(transactionId)
                        transactionId = 0
                    Case Else
                        ' The isolation level and transaction name in a begin request are never
                        ' read. Requests other than begin, commit and rollback, such as save, end
                        ' in an error token instead of being carried out.
                        Throw New NotSupportedException("Transaction request " & request & " is not supported.")
                End Select
                w.Sized(&HE3, env)
                Done(w, TOK_DONE, 0, 0, 0)
            Catch ex As Exception
                ErrorToken(w, 50000, 16, SqlEngine.CleanMessage(ex.Message), "")
                Done(w, TOK_DONE, DONE_ERROR, 0, 0)
            End Try
            Send(w.ToArray())
        End Sub

    End Class

End Namespace
