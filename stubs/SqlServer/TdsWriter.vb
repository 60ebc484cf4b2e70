' SQL Server stand-in for this program: TDS response tokens (ENVCHANGE, LOGINACK, COLMETADATA, ROW, DONE, ERROR) and packets.
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Class TdsWriter
    Public Shared ReadOnly Harmanlama As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly B As New MemoryStream
    Private ReadOnly W As New BinaryWriter(B)
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Taban As New Date(1900, 1, 1)

    Sub U8(v As Integer)
        W.Write(CByte(v And &HFF))
    End Sub
    Sub U16(v As Integer)
        W.Write(CUShort(v And &HFFFF))
    End Sub
    Sub BStr(s As String)
        If s Is Nothing Then s = ""
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length)
        W.Write(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsStr(s As String)
        U16(s.Length)
        W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub EnvChange(tip As Integer, yeni As String, eski As String)
        U8(&HE3)
        U16(3 + 2 * (yeni.Length + eski.Length))
        U8(tip)
        BStr(yeni)
        BStr(eski)
    End Sub
    Sub EnvChangeBytes(tip As Integer, yeni As Byte(), eski As Byte())
        U8(&HE3)
        U16(3 + yeni.Length + eski.Length)
        U8(tip)
        U8(yeni.Length) : W.Write(yeni)
        U8(eski.Length) : W.Write(eski)
    End Sub

    Sub LoginAck()
        Dim ad = "SqlServer"
        U8(&HAD)
        U16(10 + 2 * ad.Length)
        U8(1)
        ' The same fixed TDS version is acknowledged whatever the client asked for, while SQL
        ' Server answers with the version it negotiates.
        W.Write(New Byte() {&H74, 0, 0, 4})
        BStr(ad)
        W.Write(New Byte() {13, 0, 7, &HD0})
    End Sub

    ' token FD DONE, FE DONEPROC, FF DONEINPROC; status 1 MORE, 2 ERROR, &H10 COUNT, &H20 ATTN; komut C1 SELECT (its count is not 'rows affected')
    Sub Done(token As Integer, durum As Integer, sayi As Long, Optional komut As Integer = 0)
        U8(token)
        U16(durum)
        U16(komut)
        W.Write(sayi)
    End Sub

    Sub Hata(numara As Integer, mesaj As String)
        Dim sunucu = "SqlServer"
        U8(&HAA)
        U16(4 + 1 + 1 + 2 + 2 * mesaj.Length + 1 + 2 * sunucu.Length + 1 + 4)
        W.Write(numara)
        U8(1)
        U8(16)
        UsStr(mesaj)
        BStr(sunucu)
        BStr("")
        W.Write(1)
    End Sub

    Sub ReturnStatus(v As Integer)
        U8(&H79)
        W.Write(v)
    End Sub

    ' One result set: COLMETADATA, ROW tokens, then DONE (or DONEINPROC) with the row count.
    Sub Sonuc(r As StatementResult, doneToken As Integer, durum As Integer)
        Dim say As Long = r.RowCount
        If r.Columns IsNot Nothing Then
            Dim cols = r.Columns
            Dim plp(cols.Count - 1) As Boolean
            U8(&H81)
            U16(cols.Count)
            For i = 0 To cols.Count - 1
                Dim c = cols(i), t = c.ClrType
                ' Every column is described as nullable with no other flags, and every string
                ' column below goes out as nvarchar with the one fixed collation, where SQL Server
                ' reports each column's real nullability, type and collation.
                W.Write(0)
                U16(1)
                If t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then
                    U8(&H26) : U8(4)
                ElseIf t Is GetType(Long) Then
                    U8(&H26) : U8(8)
                ElseIf t Is GetType(Decimal) Then
                    U8(&H6A) : U8(17) : U8(Hassasiyet(c)) : U8(Olcek(c))
                ElseIf t Is GetType(Double) OrElse t Is GetType(Single) Then
                    U8(&H6D) : U8(8)
                ElseIf t Is GetType(Date) Then
                    U8(&H6F) : U8(8)
                ElseIf t Is GetType(Boolean) Then
                    U8(&H68) : U8(1)
                ElseIf t Is GetType(Byte()) Then
                    plp(i) = True
                    U8(&HA5) : U16(&HFFFF)
                Else
                    Dim k = i
                    plp(i) = c.MaxLength < 1 OrElse c.MaxLength > 4000 OrElse
                        r.Rows.Any(Function(x) Not IsDBNull(x(k)) AndAlso x(k) IsNot Nothing AndAlso Metin(x(k)).Length > 4000)
                    U8(&HE7) : U16(If(plp(i), &HFFFF, Math.Max(c.MaxLength, 1) * 2)) : W.Write(Harmanlama)
                End If
                BStr(c.Name)
            Next
            For Each satir In r.Rows
                U8(&HD1)
                For i = 0 To cols.Count - 1
                    Deger(cols(i), satir(i), plp(i))
                Next
            Next
            If say < 0 Then say = r.Rows.Count
        End If
        Done(doneToken, durum Or If(say >= 0, &H10, 0), Math.Max(say, 0), If(r.Columns Is Nothing, &HC3, &HC1))
    End Sub

    Private Shared Function Hassasiyet(c As ResultColumn) As Integer
        Return If(c.Precision < 1 OrElse c.Precision > 38, 38, c.Precision)
    End Function
    Private Shared Function Olcek(c As ResultColumn) As Integer
        Return Math.Min(Math.Min(c.Scale, Hassasiyet(c)), 28)
    End Function

    Private Shared Function Metin(v As Object) As String
        Return If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv), Convert.ToString(v, Inv))
    End Function

    Private Sub Deger(c As ResultColumn, v As Object, plp As Boolean)
        Dim t = c.ClrType, bos = v Is Nothing OrElse IsDBNull(v)
        If t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then
            If bos Then U8(0) Else U8(4) : W.Write(Convert.ToInt32(v, Inv))
        ElseIf t Is GetType(Long) Then
            If bos Then U8(0) Else U8(8) : W.Write(Convert.ToInt64(v, Inv))
        ElseIf t Is GetType(Decimal) Then
            If bos Then
                U8(0)
            Else
                Dim sc = Olcek(c)
                Dim d = Decimal.Round(Convert.ToDecimal(v, Inv), sc, MidpointRounding.AwayFromZero) + New Decimal(0, 0, 0, False, CByte(sc))
                Dim bits = Decimal.GetBits(d)
                U8(17) : U8(If(d < 0, 0, 1))
                W.Write(bits(0)) : W.Write(bits(1)) : W.Write(bits(2)) : W.Write(0)
            End If
        ElseIf t Is GetType(Double) OrElse t Is GetType(Single) Then
            If bos Then U8(0) Else U8(8) : W.Write(Convert.ToDouble(v, Inv))
        ElseIf t Is GetType(Date) Then
            If bos Then
                U8(0)
            Else
                Dim d = Convert.ToDateTime(v, Inv)
                Dim gun = (d.Date - Taban).Days
                Dim tik = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                If tik >= 25920000 Then gun += 1 : tik = 0
                U8(8) : W.Write(gun) : W.Write(CUInt(tik))
            End If
        ElseIf t Is GetType(Boolean) Then
            If bos Then U8(0) Else U8(1) : U8(If(Convert.ToBoolean(v, Inv), 1, 0))
        Else
            Dim b As Byte() = Nothing
            If Not bos Then b = If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.Unicode.GetBytes(Metin(v)))
            If Not plp Then
                If b Is Nothing Then U16(&HFFFF) Else U16(b.Length) : W.Write(b)
            ElseIf b Is Nothing Then
                W.Write(ULong.MaxValue)
            Else
                W.Write(CLng(b.Length))
                If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                W.Write(0)
            End If
        End If
    End Sub

    ' Sends what was written as one message of packets (type 4) no bigger than paket bytes.
    Sub Gonder(s As Stream, paket As Integer, spid As Integer, Optional tip As Byte = 4)
        W.Flush()
        Dim veri = B.ToArray(), yer = 0, no = 1
        Do
            Dim n = Math.Min(paket - 8, veri.Length - yer)
            Dim son = yer + n >= veri.Length
            Dim h As Byte() = {tip, If(son, 1, 0), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), CByte(spid >> 8), CByte(spid And &HFF), CByte(no And &HFF), 0}
            s.Write(h, 0, 8)
            s.Write(veri, yer, n)
            yer += n : no += 1
            If son Then Exit Do
        Loop
        s.Flush()
        B.SetLength(0)
    End Sub

    Sub Temizle()
        B.SetLength(0)
    End Sub

    Sub Yaz(b As Byte())
        W.Write(b)
    End Sub
End Class
