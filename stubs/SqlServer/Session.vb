' Stand-in for SQL Server, used because none can run on these machines: one client connection.
' Answers PRELOGIN, LOGIN7, SQL batches, sp_executesql RPCs, transaction requests and attention;
' data that does not fit its column is refused, as SQL Server refuses it. Results are sent as
' INTN / FLTN / DECIMALN / DATETIMN / NVARCHAR(MAX) / VARBINARY(MAX) columns.
Imports System.Globalization
Imports System.Net.Sockets
Imports System.Text
Imports MySqlConnector

Friend Class Session
    Private ReadOnly client As TcpClient, ns As NetworkStream
    Private db As MySqlConnection, curDb As String = "master", loginDb As String = "master"
    Private pktSize As Integer = 4096
    Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("REPORTSPRO_SQL_TRACE") = "1"

    Sub New(c As TcpClient)
        client = c : ns = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(ns, type, status)
                If msg Is Nothing Then Exit Do
                Dim w As New TdsWriter()
                If (type = 1 OrElse type = 3) AndAlso (status And &H18) <> 0 Then ResetSession(w)
                Select Case type
                    Case &H12 ' PRELOGIN: VERSION, ENCRYPTION=NOT_SUP, INSTOPT, THREADID, MARS=off
                        w.Bytes({0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
                                 13, 0, &H17, &H70, 0, 0, 2, 0, 0, 0, 0, 0, 0})
                    Case &H10
                        If Not Login(msg, w) Then w.Send(ns, pktSize) : Exit Do
                    Case 1
                        Dim hl = BitConverter.ToInt32(msg, 0)
                        Execute(Encoding.Unicode.GetString(msg, hl, msg.Length - hl), Nothing, w, False)
                    Case 3 : Rpc(msg, w)
                    Case 14 : Transaction(msg, w)
                    Case 6 : w.Done(&HFD, &H20, 0, 0) ' attention: acknowledged, nothing to cancel
                    Case Else : w.Error(50000, $"TDS packet type {type} is not supported by the stand-in", 16) : w.Done(&HFD, 2, 0, 0)
                End Select
                w.Send(ns, pktSize)
            Loop
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is SocketException
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            db?.Dispose() : client.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only the packet size and the database name are read from LOGIN7. The user name and password
    ''' are never checked, so any login succeeds when the database exists, unlike SQL Server, which
    ''' authenticates the login.
    ''' </summary>
    Private Function Login(msg As Byte(), w As TdsWriter) As Boolean
        pktSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(msg, 8)))
        Dim dbName = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), 2 * BitConverter.ToUInt16(msg, 70))
        If dbName = "" Then dbName = "master"
        Try
            db = New MySqlConnection(ConnStr)
            db.Open()
            Using cmd As New MySqlCommand("SET SESSION sql_mode='MSSQL,STRICT_ALL_TABLES'", db)
                cmd.ExecuteNonQuery()
            End Using
            db.ChangeDatabase(dbName)
        Catch ex As MySqlException
            w.Error(4060, $"Cannot open database ""{dbName}"" requested by the login. {ex.Message}", 14)
            w.Done(&HFD, 2, 0, 0)
            Return False
        End Try
        curDb = dbName : loginDb = dbName
        w.EnvChange(1, dbName, "master")
        w.EnvBytes(7, Collation)
        w.LoginAck()
        w.EnvChange(4, pktSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    ' A pooled connection reused by the client: back to the login database.
    Private Sub ResetSession(w As TdsWriter)
        If curDb <> loginDb Then db.ChangeDatabase(loginDb) : w.EnvChange(1, loginDb, curDb) : curDb = loginDb
        w.B(&HE3) : w.U16(3) : w.B(18) : w.B(0) : w.B(0)
    End Sub

    ' Transaction manager request, what SqlConnection.BeginTransaction and SqlTransaction.Commit and
    ' Rollback send: begin (5), commit (7) or rollback (8) on MariaDB, answered with the ENVCHANGE
    ' (8, 9 or 10) that carries the one transaction's descriptor.
    Private Sub Transaction(msg As Byte(), w As TdsWriter)
        Dim request = BitConverter.ToUInt16(msg, BitConverter.ToInt32(msg, 0))
        ' Every transaction gets the same descriptor, 1. Requests other than begin, commit and
        ' rollback, such as a save point, are refused. SQL Server gives each transaction its own
        ' descriptor and also handles save requests.
        Dim descriptor = BitConverter.GetBytes(1L)
        Try
            If request <> 5 AndAlso request <> 7 AndAlso request <> 8 Then Throw New NotSupportedException($"Transaction request {request} is not supported by the stand-in")
            Using cmd As New MySqlCommand(If(request = 5, "START TRANSACTION", If(request = 7, "COMMIT", "ROLLBACK")), db)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception When TypeOf ex IsNot IO.IOException
            w.Error(50000, ex.Message, 16) : w.Done(&HFD, 2, 0, 0)
            Return
        End Try
        If request = 5 Then
            w.EnvBytes(8, descriptor)
        Else ' the descriptor as the old value
            w.EnvBytes(If(request = 7, 9, 10), {}, descriptor)
        End If
        w.Done(&HFD, 0, 0, 0)
    End Sub

    ' RPC: only sp_executesql (proc id 10 or by name) - what SqlCommand sends when it has parameters.
    Private Sub Rpc(msg As Byte(), w As TdsWriter)
        Dim p = BitConverter.ToInt32(msg, 0), proc As String
        Dim nl = BitConverter.ToUInt16(msg, p) : p += 2
        If nl = &HFFFF Then
            proc = If(BitConverter.ToUInt16(msg, p) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(msg, p)) : p += 2
        Else
            proc = Encoding.Unicode.GetString(msg, p, nl * 2) : p += nl * 2
        End If
        p += 2
        Dim pars As New List(Of KeyValuePair(Of String, Object))
        Try
            If Not proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException($"Procedure {proc} is not supported by the stand-in")
            While p < msg.Length AndAlso msg(p) <> &H80 AndAlso msg(p) <> &HFF
                Dim n = msg(p) : p += 1
                Dim name = Encoding.Unicode.GetString(msg, p, n * 2) : p += n * 2 + 1
                pars.Add(New KeyValuePair(Of String, Object)(name, Params.ReadValue(msg, p)))
            End While
        Catch ex As Exception
            w.Error(50000, ex.Message, 16) : w.Done(&HFE, 2, 0, 0)
            Return
        End Try
        Execute(CStr(pars(0).Value), pars.Skip(2).ToList(), w, True)
    End Sub

    Private Sub Execute(sql As String, pars As List(Of KeyValuePair(Of String, Object)), w As TdsWriter, rpc As Boolean)
        Dim final = If(rpc, &HFE, &HFD), inner = If(rpc, &HFF, &HFD)
        If Trace Then Console.WriteLine($"[{curDb}] {sql}")
        Try
            Dim u = UseRx.Match(sql)
            If u.Success Then
                Dim name = Unquote(u.Groups(1).Value)
                db.ChangeDatabase(name)
                w.EnvChange(1, name, curDb) : curDb = name
                w.Done(final, 0, 0, 0)
                Return
            End If
            Dim affected As Integer
            Using cmd As New MySqlCommand(ToMariaDb(sql), db)
                cmd.CommandTimeout = 0
                If pars IsNot Nothing Then
                    For Each kv In pars
                        cmd.Parameters.AddWithValue(If(kv.Key.StartsWith("@"), kv.Key, "@" & kv.Key), kv.Value)
                    Next
                End If
                Using r = cmd.ExecuteReader()
                    Do
                        If r.FieldCount > 0 Then SendResult(r, w, inner)
                    Loop While r.NextResult()
                    affected = r.RecordsAffected
                End Using
                Dim cdb = CreateDbRx.Match(cmd.CommandText)
                If cdb.Success Then
                    Using rec As New MySqlCommand("REPLACE INTO master.dbcase VALUES (@n)", db)
                        rec.Parameters.AddWithValue("@n", Unquote(cdb.Groups(1).Value))
                        rec.ExecuteNonQuery()
                    End Using
                End If
            End Using
            w.Done(final, If(affected >= 0, &H10, 0), 0, Math.Max(affected, 0))
        Catch ex As MySqlException
            ' The error number passed on is MariaDB's own, not the one SQL Server would raise for
            ' the same failure, so SqlException.Number differs from a real server's.
            w.Error(If(ex.Number > 0, ex.Number, 50000), ex.Message, 16) : w.Done(final, 2, 0, 0)
        Catch ex As Exception When TypeOf ex IsNot IO.IOException
            w.Error(50000, ex.Message, 16) : w.Done(final, 2, 0, 0)
        End Try
    End Sub

    ' One result set: rows are buffered first so integer columns can be sent as INT when every value fits.
    Private Sub SendResult(r As MySqlDataReader, w As TdsWriter, doneToken As Integer)
        Dim n = r.FieldCount, schema = r.GetColumnSchema()
        Dim rows As New List(Of Object())
        While r.Read()
            Dim v(n - 1) As Object
            r.GetValues(v)
            rows.Add(v)
        End While
        Dim kind(n - 1) As Char, scale(n - 1) As Integer
        For i = 0 To n - 1
            Dim t = r.GetFieldType(i)
            scale(i) = Math.Min(12, If(schema(i).NumericScale, 0))
            Select Case Type.GetTypeCode(t)
                Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Boolean
                    kind(i) = "I"c
                Case TypeCode.Decimal : kind(i) = If(scale(i) = 0, "I"c, "D"c) ' SUM(int) comes back as DECIMAL(n,0)
                Case TypeCode.Double, TypeCode.Single : kind(i) = "F"c
                Case TypeCode.DateTime : kind(i) = "T"c
                Case Else : kind(i) = If(t Is GetType(Byte()), "B"c, "S"c)
            End Select
            ' Column types come from the values, not from the declaration. An INT column stays INT
            ' only while every value fits, a larger value turns it into BIGINT, and every text
            ' column becomes NVARCHAR(MAX). SQL Server reports the declared type.
            If kind(i) = "I"c Then ' INT when every value fits, else BIGINT, else DECIMAL(38,0)
                Dim big = rows.Where(Function(v) Not IsDBNull(v(i))).Select(Function(v) Convert.ToDecimal(v(i))).ToList()
                If big.Any(Function(x) x < Long.MinValue OrElse x > Long.MaxValue) Then
                    kind(i) = "D"c
                ElseIf big.Any(Function(x) x < Integer.MinValue OrElse x > Integer.MaxValue) Then
                    kind(i) = "L"c
                End If
            End If
        Next
        w.B(&H81) : w.U16(n)
        For i = 0 To n - 1
            ' Every column is flagged nullable, even a NOT NULL one, where SQL Server reports each
            ' column's real nullability.
            w.I32(0) : w.U16(1) ' user type, flags = nullable
            Select Case kind(i)
                Case "I"c : w.B(&H26) : w.B(4)
                Case "L"c : w.B(&H26) : w.B(8)
                Case "D"c : w.B(&H6A) : w.B(17) : w.B(38) : w.B(scale(i))
                Case "F"c : w.B(&H6D) : w.B(8)
                Case "T"c : w.B(&H6F) : w.B(8)
                Case "B"c : w.B(&HA5) : w.U16(&HFFFF)
                Case Else : w.B(&HE7) : w.U16(&HFFFF) : w.Bytes(Collation)
            End Select
            w.BVarChar(r.GetName(i))
        Next
        For Each v In rows
            w.B(&HD1)
            For i = 0 To n - 1
                Dim x = v(i)
                ' A date before 1753 is sent as NULL, where SQL Server returns a DATE or DATETIME2
                ' value from such a year unchanged.
                If kind(i) = "T"c AndAlso Not IsDBNull(x) AndAlso CDate(x).Year < 1753 Then x = DBNull.Value
                If IsDBNull(x) Then
                    If kind(i) = "B"c OrElse kind(i) = "S"c Then w.Plp(Nothing) Else w.B(0)
                    Continue For
                End If
                Select Case kind(i)
                    Case "I"c : w.B(4) : w.I32(Convert.ToInt32(x))
                    Case "L"c : w.B(8) : w.I64(Convert.ToInt64(x))
                    Case "D"c : w.Dec(Convert.ToDecimal(x), scale(i))
                    Case "F"c : w.B(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(x)))
                    Case "T"c
                        Dim d = CDate(x), ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                        Dim days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                        If ticks >= 300L * 86400 Then ticks = 0 : days += 1
                        w.B(8) : w.I32(days) : w.I32(CInt(CUInt(ticks) And &H7FFFFFFF))
                    Case "B"c : w.Plp(CType(x, Byte()))
                    Case Else : w.Plp(Encoding.Unicode.GetBytes(Convert.ToString(x, CultureInfo.InvariantCulture)))
                End Select
            Next
        Next
        w.Done(doneToken, &H11, &HC1, rows.Count)
    End Sub
End Class
