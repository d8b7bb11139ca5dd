' Stand-in for SQL Server: a small TDS server that runs the program's T-SQL on SQLite.
' It speaks only what Mono's SqlClient sends: PRELOGIN (no encryption), LOGIN7, SQL batches,
' RPC sp_executesql with its parameters and attention.
Imports System.Net
Imports System.Net.Sockets

Module Tds
    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer.exe PORT DATABASE_FILE [SCHEMA.sql]   (PORT 0: a free port)")
            Environment.Exit(2)
        End If
        Dim 資料庫 As New Database(args(1), If(args.Length > 2, args(2), Nothing))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        ' Port 0 takes a free port; the line below tells which.
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New Session(client, 資料庫)
            Dim t As New Threading.Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection: reads TDS messages and answers them.</summary>
Class Session
    Const SQLBATCH As Byte = 1, RPC As Byte = 3, ATTENTION As Byte = 6, LOGIN7 As Byte = &H10, PRELOGIN As Byte = &H12
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly db As Database
    Private packetSize As Integer = 4096
    Private tdsVersion As Byte() = {&H74, 0, 0, 4}

    Sub New(client As TcpClient, db As Database)
        Me.client = client
        Me.stream = client.GetStream()
        Me.db = db
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte
                Dim message = ReadMessage(type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case PRELOGIN : Send(PreloginAnswer())
                    Case LOGIN7 : Send(LoginAnswer(message))
                    Case SQLBATCH : Send(Batch(message))
                    Case RPC : Send(Procedure(message))
                    ' Messages are handled one at a time, so an attention is read only after the
                    ' reply before it has gone out; nothing is cancelled, the attention is only
                    ' acknowledged.
                    Case ATTENTION
                        Dim w As New TdsWriter()
                        w.Done(&HFD, &H20, 0, 0)
                        Send(w.ToArray())
                End Select
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Finally
            client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream()
        Do
            Dim header = ReadExactly(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim length = (CInt(header(2)) << 8) Or header(3)
            Dim payload = ReadExactly(length - 8)
            If payload Is Nothing Then Return Nothing
            body.Write(payload, 0, payload.Length)
            If (header(1) And 1) = 1 Then Return body.ToArray()
        Loop
    End Function

    Private Function ReadExactly(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        While done < count
            Dim n = stream.Read(buffer, done, count - done)
            If n = 0 Then Return Nothing
            done += n
        End While
        Return buffer
    End Function

    ''' <summary>Splits a reply into packets of the agreed size, type 4, the last one marked end of message.</summary>
    Private Sub Send(reply As Byte())
        Dim room = packetSize - 8
        Dim offset = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(room, reply.Length - offset)
            Dim last = offset + n >= reply.Length
            Dim packet(n + 7) As Byte
            packet(0) = 4
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((n + 8) >> 8)
            packet(3) = CByte((n + 8) And &HFF)
            packet(6) = id
            Array.Copy(reply, offset, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            offset += n
            id = CByte((id + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    Private Shared Function PreloginAnswer() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator.
        Dim options = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim w As New MemoryStream()
        Dim offset = options.Length * 5 + 1
        For i = 0 To options.Length - 1
            w.WriteByte(CByte(i))
            w.WriteByte(CByte(offset >> 8)) : w.WriteByte(CByte(offset And &HFF))
            w.WriteByte(0) : w.WriteByte(CByte(options(i).Length))
            offset += options(i).Length
        Next
        w.WriteByte(&HFF)
        For Each o In options
            w.Write(o, 0, o.Length)
        Next
        Return w.ToArray()
    End Function

    Private Function LoginAnswer(login As Byte()) As Byte()
        ' Any login is accepted: no user name or password is checked, unlike SQL Server.
        tdsVersion = {login(7), login(6), login(5), login(4)}
        Dim requested = BitConverter.ToInt32(login, 8)
        Dim ibDatabase = BitConverter.ToUInt16(login, 68), cchDatabase = BitConverter.ToUInt16(login, 70)
        ' The database named in the login is only echoed back; every session uses the one file
        ' given on the command line, and an unknown name is not refused as SQL Server would refuse
        ' it.
        Dim database = If(cchDatabase > 0, Encoding.Unicode.GetString(login, ibDatabase, cchDatabase * 2), "master")
        Dim w As New TdsWriter()
        w.EnvChange(1, database, "master")
        w.Byte(&HE3) : w.Word(8) : w.Byte(7) : w.Byte(5) : w.Bytes(TdsWriter.Collation) : w.Byte(0)
        Dim name = "SQL Server stand-in"
        w.Byte(&HAD) : w.Word(1 + 4 + 1 + name.Length * 2 + 4)
        w.Byte(1) : w.Bytes(tdsVersion) : w.BVarChar(name) : w.Bytes({15, 0, 7, &HD0})
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        w.EnvChange(4, packetSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
        Return w.ToArray()
    End Function

    Private Shared Function SkipHeaders(message As Byte()) As Integer
        Return BitConverter.ToInt32(message, 0)
    End Function

    Private Function Batch(message As Byte()) As Byte()
        Dim start = SkipHeaders(message)
        Dim text = Encoding.Unicode.GetString(message, start, message.Length - start)
        Dim w As New TdsWriter()
        Try
            Dim results = db.Execute(text, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase))
            For i = 0 To results.Count - 1
                w.Result(results(i), &HFD, If(i < results.Count - 1, &H1, 0))
            Next
        Catch ex As Exception
            ' Database.Execute runs all statements before anything is written, so when one fails,
            ' the results of those before it, which did run, are not sent, unlike SQL Server,
            ' which sends them ahead of the error.
            w.ErrorToken(ex.Message)
            w.Done(&HFD, 2, 0, 0)
        End Try
        Return w.ToArray()
    End Function

    Private Function Procedure(message As Byte()) As Byte()
        Dim r As New TdsReader(message, SkipHeaders(message))
        Dim w As New TdsWriter()
        Dim nameLength = r.Word()
        Dim procId As Integer = If(nameLength = &HFFFF, r.Word(), -1)
        Dim procName = If(nameLength = &HFFFF, "", r.Text(nameLength))
        r.Word()
        Dim values As New List(Of Object)
        Dim names As New List(Of String)
        While Not r.AtEnd
            names.Add(r.Text(r.Byte()))
            ' The parameter's status flags are skipped, so output parameters are never sent back.
            r.Byte()
            values.Add(r.TypedValue())
        End While
        Try
            ' Only sp_executesql is served, by name or by procedure id 10; a call to any other
            ' procedure fails.
            If procId <> 10 AndAlso Not procName.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("Could not find stored procedure '" & procName & "'.")
            End If
            Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            ' Values 0 and 1 are the statement and its parameter declaration; the declaration is
            ' not read, so the declared types are never applied to the values.
            For i = 2 To values.Count - 1
                parameters(names(i)) = values(i)
            Next
            For Each result In db.Execute(CStr(values(0)), parameters)
                w.Result(result, &HFF, &H1)
            Next
            w.Byte(&H79) : w.Int(0)
            w.Done(&HFE, 0, &HE0, 0)
        Catch ex As Exception
            w.ErrorToken(ex.Message)
            w.Done(&HFE, 2, &HE0, 0)
        End Try
        Return w.ToArray()
    End Function
End Class

''' <summary>Reads the parameter values of an RPC request.</summary>
Class TdsReader
    Private ReadOnly data As Byte()
    Private position As Integer

    Sub New(data As Byte(), start As Integer)
        Me.data = data
        position = start
    End Sub

    ReadOnly Property AtEnd As Boolean
        Get
            Return position >= data.Length
        End Get
    End Property

    Function [Byte]() As Byte
        position += 1
        Return data(position - 1)
    End Function

    Function Word() As Integer
        position += 2
        Return BitConverter.ToUInt16(data, position - 2)
    End Function

    Function Take(count As Integer) As Byte()
        Dim result(count - 1) As Byte
        Array.Copy(data, position, result, 0, count)
        position += count
        Return result
    End Function

    Function Text(chars As Integer) As String
        Return Encoding.Unicode.GetString(Take(chars * 2))
    End Function

    ''' <summary>TYPE_INFO followed by the value; DBNull for a null.</summary>
    Function TypedValue() As Object
        Dim type = [Byte]()
        Select Case type
            Case &HE7, &HA5
                Dim maxLength = Word()
                Dim isText = type = &HE7
                If isText Then Take(5)
                Dim raw As Byte()
                If maxLength = &HFFFF Then
                    Dim total = BitConverter.ToUInt64(Take(8), 0)
                    If total = UInt64.MaxValue Then Return DBNull.Value
                    Dim all As New MemoryStream()
                    Do
                        Dim chunk = BitConverter.ToInt32(Take(4), 0)
                        If chunk = 0 Then Exit Do
                        all.Write(Take(chunk), 0, chunk)
                    Loop
                    raw = all.ToArray()
                Else
                    Dim length = Word()
                    If length = &HFFFF Then Return DBNull.Value
                    raw = Take(length)
                End If
                If Not isText Then Return raw
                Return Encoding.Unicode.GetString(raw)
            Case &H26, &H68, &H6D, &H6F
                [Byte]()
                Dim length = [Byte]()
                If length = 0 Then Return DBNull.Value
                Dim raw = Take(length)
                Select Case type
                    Case &H68 : Return raw(0) <> 0
                    Case &H6D : Return If(length = 4, CDbl(BitConverter.ToSingle(raw, 0)), BitConverter.ToDouble(raw, 0))
                    Case &H6F
                        Dim days = If(length = 4, BitConverter.ToUInt16(raw, 0), BitConverter.ToInt32(raw, 0))
                        Dim ticks = If(length = 4, BitConverter.ToUInt16(raw, 2) * 60.0 * 1000, BitConverter.ToUInt32(raw, 4) * 10.0 / 3)
                        Return New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(ticks)
                    Case Else
                        Select Case length
                            Case 1 : Return CLng(raw(0))
                            Case 2 : Return CLng(BitConverter.ToInt16(raw, 0))
                            Case 4 : Return CLng(BitConverter.ToInt32(raw, 0))
                            Case Else : Return BitConverter.ToInt64(raw, 0)
                        End Select
                End Select
            Case Else
                ' Parameter types other than the ones above are refused, so such calls fail where
                ' SQL Server would accept them.
                Throw New NotSupportedException("parameter type 0x" & type.ToString("X2"))
        End Select
    End Function
End Class
