' Stand-in for SQL Server, used because none can run on these machines: decodes RPC parameter
' values (TYPE_INFO + value) of the types SqlCommand.Parameters.AddWithValue sends.
Imports System.Text

''' <summary>
''' Only the parameter types listed below are decoded, and single-byte text ignores the collation
''' bytes that are skipped.
''' </summary>
Friend Module Params
    Function ReadValue(b As Byte(), ByRef p As Integer) As Object
        Dim t = b(p) : p += 1
        Select Case t
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR, NCHAR, VARCHAR, CHAR, VARBINARY, BINARY
                Dim max = BitConverter.ToUInt16(b, p) : p += 2
                If t <> &HA5 AndAlso t <> &HAD Then p += 5 ' collation
                Dim data As Byte()
                If max = &HFFFF Then
                    data = ReadPlp(b, p)
                Else
                    Dim l = BitConverter.ToUInt16(b, p) : p += 2
                    data = If(l = &HFFFF, Nothing, b.AsSpan(p, l).ToArray())
                    If data IsNot Nothing Then p += l
                End If
                If data Is Nothing Then Return DBNull.Value
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                ' Single-byte text is decoded as Latin-1 whatever collation came with the
                ' parameter, where SQL Server decodes it with that collation's code page.
                If t = &HA7 OrElse t = &HAF Then Return Encoding.Latin1.GetString(data)
                Return data
            Case &H26, &H68, &H6D, &H6A, &H6C, &H6E, &H6F, &H24 ' INTN, BITN, FLTN, DECIMALN, NUMERICN, MONEYN, DATETIMN, GUID
                p += 1
                Dim scale = 0
                If t = &H6A OrElse t = &H6C Then scale = b(p + 1) : p += 2
                Dim l = b(p), s = p + 1
                p += 1 + l
                If l = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26 : Return If(l = 1, CInt(b(s)), If(l = 2, CInt(BitConverter.ToInt16(b, s)), If(l = 4, BitConverter.ToInt32(b, s), CObj(BitConverter.ToInt64(b, s)))))
                    Case &H68 : Return b(s) <> 0
                    Case &H6D : Return If(l = 4, CDbl(BitConverter.ToSingle(b, s)), BitConverter.ToDouble(b, s))
                    Case &H6A, &H6C
                        Dim m(15) As Byte
                        Array.Copy(b, s + 1, m, 0, l - 1)
                        Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), b(s) = 0, CByte(scale))
                    Case &H6E : Return If(l = 4, BitConverter.ToInt32(b, s), (CLng(BitConverter.ToInt32(b, s)) << 32) Or BitConverter.ToUInt32(b, s + 4)) / 10000D
                    Case &H6F
                        If l = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, s)).AddMinutes(BitConverter.ToUInt16(b, s + 2))
                        Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, s)).AddTicks(CLng(BitConverter.ToUInt32(b, s + 4) * (TimeSpan.TicksPerSecond / 300.0)))
                    Case Else : Return New Guid(b.AsSpan(s, 16))
                End Select
            Case &H28, &H29, &H2A ' DATEN, TIMEN, DATETIME2N
                Dim scale = If(t = &H28, 0, CInt(b(p))) : If t <> &H28 Then p += 1
                Dim l = b(p), s = p + 1
                p += 1 + l
                If l = 0 Then Return DBNull.Value
                Dim tl = If(t = &H28, 0, If(t = &H29, l, l - 3)), ticks = 0L, days = 0
                For k = tl - 1 To 0 Step -1 : ticks = ticks * 256 + b(s + k) : Next
                ticks *= CLng(Math.Pow(10, 7 - scale))
                If t = &H29 Then Return TimeSpan.FromTicks(ticks)
                days = b(s + tl) Or (CInt(b(s + tl + 1)) << 8) Or (CInt(b(s + tl + 2)) << 16)
                Return New Date(1, 1, 1).AddDays(days).AddTicks(ticks)
        End Select
        ' Any other type, such as DATETIMEOFFSET, XML or a table-valued parameter, fails the
        ' request here; SQL Server accepts those parameter types.
        Throw New NotSupportedException($"Parameter type 0x{t:X2} is not supported by the stand-in")
    End Function

    Private Function ReadPlp(b As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(b, p) : p += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New IO.MemoryStream()
        Do
            Dim n = BitConverter.ToInt32(b, p) : p += 4
            If n = 0 Then Return ms.ToArray()
            ms.Write(b, p, n) : p += n
        Loop
    End Function
End Module
