' Stand-in for SQL Server, used because none can run on these machines: TDS 7.4 (MS-TDS) packet
' reading, and a buffer that encodes response tokens and sends them as type-4 packets.
Imports System.IO
Imports System.Numerics
Imports System.Text

Friend Module TdsIo
    ' SQL_Latin1_General_CP1_CI_AS, sent at login and in every NVARCHAR column.
    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    ' Reads one message (packets up to the one marked end-of-message). Nothing at end of stream.
    Function ReadMessage(s As Stream, ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream(), hdr(7) As Byte
        status = 0
        Do
            If Not ReadFull(s, hdr, 8) Then Return Nothing
            type = hdr(0) : status = status Or hdr(1)
            Dim buf(hdr(2) * 256 + hdr(3) - 9) As Byte
            If buf.Length > 0 AndAlso Not ReadFull(s, buf, buf.Length) Then Return Nothing
            ms.Write(buf, 0, buf.Length)
            If (hdr(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadFull(s As Stream, buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = s.Read(buf, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function
End Module

Friend Class TdsWriter
    Private ReadOnly ms As New MemoryStream()
    Private ReadOnly w As New BinaryWriter(ms, Encoding.Unicode)

    Sub B(v As Integer)
        w.Write(CByte(v))
    End Sub
    Sub U16(v As Integer)
        w.Write(CUShort(v))
    End Sub
    Sub I32(v As Integer)
        w.Write(v)
    End Sub
    Sub I64(v As Long)
        w.Write(v)
    End Sub
    Sub Bytes(v As Byte())
        w.Write(v)
    End Sub
    Sub BVarChar(s As String)
        B(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVarChar(s As String)
        U16(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ' PLP value (NVARCHAR(MAX) / VARBINARY(MAX)) in one chunk; Nothing writes PLP NULL.
    Sub Plp(data As Byte())
        If data Is Nothing Then I64(-1) : Return
        I64(data.Length)
        If data.Length > 0 Then I32(data.Length) : Bytes(data)
        I32(0)
    End Sub

    ' DONE (FD), DONEPROC (FE) or DONEINPROC (FF).
    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Sub EnvChange(type As Integer, newVal As String, oldVal As String)
        B(&HE3) : U16(3 + 2 * (newVal.Length + oldVal.Length)) : B(type) : BVarChar(newVal) : BVarChar(oldVal)
    End Sub

    Sub EnvBytes(type As Integer, newVal As Byte(), Optional oldVal As Byte() = Nothing)
        If oldVal Is Nothing Then oldVal = {}
        B(&HE3) : U16(3 + newVal.Length + oldVal.Length) : B(type) : B(newVal.Length) : Bytes(newVal) : B(oldVal.Length) : Bytes(oldVal)
    End Sub

    Sub [Error](number As Integer, msg As String, cls As Integer)
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        B(&HAA) : U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + 1 + 4)
        I32(number) : B(1) : B(cls) : UsVarChar(msg) : B(0) : B(0) : I32(1)
    End Sub

    Sub LoginAck()
        Const prog = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + prog.Length * 2 + 4)
        B(1) : Bytes({&H74, 0, 0, 4}) : BVarChar(prog) : Bytes({13, 0, &H17, &H70})
    End Sub

    ' DECIMALN value, precision 38, at the column's scale.
    Sub Dec(d As Decimal, scale As Integer)
        d = Decimal.Round(d, Math.Min(scale, 28))
        Dim bits = Decimal.GetBits(d)
        Dim mag = (New BigInteger(CUInt(bits(2) And &HFFFFFFFFL)) << 64) Or (New BigInteger(CUInt(bits(1) And &HFFFFFFFFL)) << 32) Or New BigInteger(CUInt(bits(0) And &HFFFFFFFFL))
        mag *= BigInteger.Pow(10, scale - ((bits(3) >> 16) And &HFF))
        Dim raw(15) As Byte, mb = mag.ToByteArray()
        Array.Copy(mb, raw, Math.Min(16, mb.Length))
        B(17) : B(If(d < 0, 0, 1)) : Bytes(raw)
    End Sub

    ' Sends the buffer as packets of at most packetSize bytes (header included).
    Sub Send(s As Stream, packetSize As Integer, Optional type As Byte = 4)
        w.Flush()
        Dim data = ms.ToArray(), pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos), last = pos + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = type : pkt(1) = If(last, 1, 0) : pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And 255)
            pkt(6) = CByte(id And 255)
            Array.Copy(data, pos, pkt, 8, n)
            s.Write(pkt, 0, pkt.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
        ms.SetLength(0)
    End Sub
End Class
