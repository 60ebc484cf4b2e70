' SQL Server stand-in for this program: one client session (PRELOGIN, LOGIN7, SQL batch, RPC sp_executesql,
' transaction manager, attention) handed to the T-SQL engine over the session's SQLite connection.
Imports System.Net.Sockets
Imports System.Text
Imports Mono.Data.Sqlite

Public Class TdsSession
    Private ReadOnly Istemci As TcpClient
    Private ReadOnly S As NetworkStream
    Private ReadOnly Spid As Integer
    Private ReadOnly Cikis As New TdsWriter
    Private Paket As Integer = 4096
    Private Baglanti As SqliteConnection
    Private Eng As Engine
    Private TranNo As Long
    Private D As Byte(), P As Integer

    Sub New(c As TcpClient, spid As Integer)
        Istemci = c
        S = c.GetStream()
        Me.Spid = spid
    End Sub

    Sub Calistir()
        Try
            Do
                Dim tip As Byte, durum As Byte
                If Not Oku(tip, durum) Then Exit Do
                ' On a reset-connection request only an open transaction is rolled back, while SQL
                ' Server also resets the rest of the session state, such as temporary tables and
                ' SET options.
                If (durum And &H8) <> 0 AndAlso (durum And &H10) = 0 AndAlso Eng IsNot Nothing AndAlso Eng.InTransaction Then Eng.Rollback()
                Select Case tip
                    Case 18 : PreLogin()
                    Case 16 : If Not Login() Then Exit Do
                    Case 1 : Toplu(Encoding.Unicode.GetString(D, Basliklar(), D.Length - P), Nothing)
                    Case 3 : Rpc()
                    Case 14 : Islem()
                    ' An attention is read only after the previous batch has been fully answered,
                    ' so nothing is cancelled; SQL Server stops the running request.
                    Case 6 : Cikis.Done(&HFD, &H20, 0) : Gonder()
                End Select
            Loop
        Catch ex As Exception
            If Not TypeOf ex Is IO.IOException Then Console.Error.WriteLine(ex.ToString())
        Finally
            Try
                If Baglanti IsNot Nothing Then Baglanti.Close()
            Catch
            End Try
            Istemci.Close()
        End Try
    End Sub

    ' Reads one message (packets up to EOM) into D.
    Private Function Oku(ByRef tip As Byte, ByRef durum As Byte) As Boolean
        Dim ms As New IO.MemoryStream, h(7) As Byte, ilk = True
        Do
            If Not Tam(h, 8) Then Return False
            Dim n = (CInt(h(2)) << 8 Or h(3)) - 8
            Dim v(n - 1) As Byte
            If Not Tam(v, n) Then Return False
            ms.Write(v, 0, n)
            If ilk Then tip = h(0) : durum = h(1) : ilk = False
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        D = ms.ToArray() : P = 0
        Return True
    End Function

    Private Function Tam(b As Byte(), n As Integer) As Boolean
        Dim y = 0
        While y < n
            Dim k = S.Read(b, y, n - y)
            If k <= 0 Then Return False
            y += k
        End While
        Return True
    End Function

    Private Sub Gonder()
        Cikis.Gonder(S, Paket, Spid)
    End Sub

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION = 2 (not supported), INSTOPT, MARS = off
        Cikis.Yaz(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                              13, 0, 7, &HD0, 0, 0, 2, 0, 0})
        Gonder()
    End Sub

    Private Function Login() As Boolean
        ' The user name and password are never read, so any login succeeds, unlike SQL Server,
        ' which authenticates it.
        Dim istenen = BitConverter.ToInt32(D, 8)
        Dim ad = Encoding.Unicode.GetString(D, BitConverter.ToUInt16(D, 68), 2 * BitConverter.ToUInt16(D, 70))
        ' An empty database name picks the first configured database, whereas SQL Server uses the
        ' login's default database.
        ad = Databases.Adi(If(ad = "", If(Databases.Scriptler.Keys.FirstOrDefault(), "master"), ad))
        Dim hazir = False
        Try
            hazir = Databases.Hazirla(ad)
            If hazir Then
                Baglanti = Databases.Ac(ad)
                Eng = New Engine(Baglanti)
            End If
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            hazir = False
        End Try
        If Not hazir Then
            Cikis.Hata(4060, "Cannot open database """ & ad & """ requested by the login. The login failed.")
            Cikis.Done(&HFD, 2, 0)
            Gonder()
            Return False
        End If
        Dim eski = Paket
        If istenen >= 512 AndAlso istenen <= 32767 Then Paket = istenen
        Cikis.EnvChange(1, ad, "master")
        Cikis.EnvChangeBytes(7, TdsWriter.Harmanlama, New Byte() {})
        Cikis.EnvChange(4, CStr(Paket), CStr(eski))
        Cikis.LoginAck()
        Cikis.Done(&HFD, 0, 0)
        Cikis.Gonder(S, eski, Spid)
        Return True
    End Function

    ' Skips ALL_HEADERS; returns the position after them.
    Private Function Basliklar() As Integer
        P = BitConverter.ToInt32(D, 0)
        Return P
    End Function

    ' Runs one batch; rpc = True answers as a procedure (DONEINPROC per statement, DONEPROC at the end).
    Private Sub Toplu(sql As String, prm As Dictionary(Of String, Object), Optional rpc As Boolean = False)
        If prm Is Nothing Then prm = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim sonuclar As List(Of StatementResult) = Nothing, hata As Exception = Nothing
        Try
            sonuclar = Eng.Execute(sql, prm)
        Catch ex As Exception
            hata = ex
            sonuclar = TryCast(ex.Data("Results"), List(Of StatementResult))
        End Try
        If sonuclar Is Nothing Then sonuclar = New List(Of StatementResult)
        Try
            For i = 0 To sonuclar.Count - 1
                Dim sonMu = i = sonuclar.Count - 1 AndAlso hata Is Nothing AndAlso Not rpc
                Cikis.Sonuc(sonuclar(i), If(rpc, &HFF, &HFD), If(sonMu, 0, 1))
            Next
        Catch ex As Exception
            Cikis.Temizle()
            hata = ex
        End Try
        If hata IsNot Nothing Then
            Dim th = TryCast(hata, TSqlException)
            Cikis.Hata(If(th Is Nothing, 50000, th.Number), hata.Message)
        End If
        If rpc Then
            Cikis.ReturnStatus(If(hata Is Nothing, 0, 1))
            Cikis.Done(&HFE, If(hata Is Nothing, 0, 2), 0)
        ElseIf hata IsNot Nothing Then
            Cikis.Done(&HFD, 2, 0)
        ElseIf sonuclar.Count = 0 Then
            Cikis.Done(&HFD, 0, 0)
        End If
        Gonder()
    End Sub

    Private Sub Rpc()
        Basliklar()
        Dim adUzun = U16()
        Dim ad = If(adUzun = &HFFFF, "", Str(adUzun))
        Dim no = If(adUzun = &HFFFF, U16(), 0)
        U16()
        ' Only sp_executesql, by name or procedure id 10, runs; every other procedure, including
        ' the other special ids, fails with error 2812.
        If no <> 10 AndAlso Not ad.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Cikis.Hata(2812, "Could not find stored procedure '" & If(ad = "", CStr(no), ad) & "'.")
            Cikis.Done(&HFE, 2, 0)
            Gonder()
            Return
        End If
        Dim sql As String = Nothing, prm As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), sira = 0
        Try
            While P < D.Length
                Dim pad = Str(U8())
                ' The status byte is skipped, so output parameters are never sent back, unlike SQL
                ' Server, which returns their values after the call.
                U8()
                Dim v = Deger()
                If sira = 0 Then
                    sql = CStr(v)
                ElseIf sira > 1 Then
                    prm(If(pad.StartsWith("@"), pad, "@" & pad)) = v
                End If
                sira += 1
            End While
        Catch ex As Exception
            Cikis.Hata(8000, "Incoming RPC request: " & ex.Message)
            Cikis.Done(&HFE, 2, 0)
            Gonder()
            Return
        End Try
        Toplu(sql, prm, True)
    End Sub

    ' Transaction manager request: 5 begin, 7 commit, 8 rollback.
    Private Sub Islem()
        Basliklar()
        Dim istek = U16()
        Try
            Dim tanim = BitConverter.GetBytes(TranNo)
            ' Requests other than begin, commit and rollback, such as save transaction, do nothing
            ' but still get a successful DONE.
            Select Case istek
                Case 5
                    Eng.BeginTransaction()
                    TranNo += 1
                    Cikis.EnvChangeBytes(8, BitConverter.GetBytes(TranNo), New Byte() {})
                Case 7
                    If Eng.InTransaction Then Eng.Commit()
                    Cikis.EnvChangeBytes(9, New Byte() {}, tanim)
                Case 8
                    If Eng.InTransaction Then Eng.Rollback()
                    Cikis.EnvChangeBytes(10, New Byte() {}, tanim)
            End Select
            Cikis.Done(&HFD, 0, 0)
        Catch ex As Exception
            Dim th = TryCast(ex, TSqlException)
            Cikis.Hata(If(th Is Nothing, 50000, th.Number), ex.Message)
            Cikis.Done(&HFD, 2, 0)
        End Try
        Gonder()
    End Sub

    Private Function U8() As Integer
        P += 1
        Return D(P - 1)
    End Function
    Private Function U16() As Integer
        P += 2
        Return BitConverter.ToUInt16(D, P - 2)
    End Function
    Private Function Al(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(D, P, b, 0, n)
        P += n
        Return b
    End Function
    Private Function Str(n As Integer) As String
        Return Encoding.Unicode.GetString(Al(2 * n))
    End Function

    ' One RPC parameter value after its name and status: TYPE_INFO then the value.
    Private Function Deger() As Object
        Dim t = U8(), sc = 0, harm As Byte() = Nothing, b As Byte()
        Select Case t
            Case &H1F
                Return DBNull.Value
            Case &H30, &H32 : b = Al(1)
            Case &H34 : b = Al(2)
            Case &H38, &H3B, &H3A, &H7A : b = Al(4)
            Case &H7F, &H3E, &H3D, &H3C : b = Al(8)
            Case &H26, &H68, &H6D, &H6F, &H6E
                U8() : b = Al(U8())
            Case &H6A, &H6C
                U8() : U8() : sc = U8() : b = Al(U8())
            Case &H28
                b = Al(U8())
            Case &H2A
                sc = U8() : b = Al(U8())
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD
                Dim uz = U16()
                If t <> &HA5 AndAlso t <> &HAD Then harm = Al(5)
                If uz = &HFFFF Then
                    b = Plp()
                Else
                    Dim n = U16()
                    b = If(n = &HFFFF, Nothing, Al(n))
                End If
            Case &H63, &H23, &H22
                P += 4
                If t <> &H22 Then harm = Al(5)
                Dim n = BitConverter.ToInt32(D, P) : P += 4
                b = If(n < 0, Nothing, Al(n))
            ' Types such as time, datetimeoffset, xml and table-valued parameters are refused and
            ' reported as error 8000, though SQL Server accepts them.
            Case Else
                Throw New NotSupportedException("parameter type 0x" & Hex(t))
        End Select
        If b Is Nothing OrElse (b.Length = 0 AndAlso t < &H80 AndAlso t <> &H63 AndAlso t <> &H23 AndAlso t <> &H22) Then Return DBNull.Value
        Select Case t
            Case &HE7, &HEF, &H63
                Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23
                Return Kodlama(harm).GetString(b)
            Case &HA5, &HAD, &H22
                Return b
            Case &H26, &H30, &H34, &H38, &H7F
                Select Case b.Length
                    Case 1 : Return CInt(b(0))
                    Case 2 : Return CInt(BitConverter.ToInt16(b, 0))
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H32, &H68
                Return b(0) <> 0
            Case &H6D, &H3B, &H3E
                Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6F, &H3D, &H3A
                If b.Length = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0))
            Case &H6E, &H3C, &H7A
                If b.Length = 4 Then Return BitConverter.ToInt32(b, 0) / 10000D
                Return (CLng(BitConverter.ToInt32(b, 0)) << 32 Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H6A, &H6C
                Dim m(15) As Byte
                Array.Copy(b, 1, m, 0, Math.Min(b.Length - 1, 12))
                Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), b(0) = 0, CByte(sc))
            Case Else ' date, datetime2
                Dim gun = b(b.Length - 3) Or CInt(b(b.Length - 2)) << 8 Or CInt(b(b.Length - 1)) << 16
                Dim zaman As Long = 0
                For i = b.Length - 4 To 0 Step -1
                    zaman = zaman << 8 Or b(i)
                Next
                Return New Date(1, 1, 1).AddDays(gun).AddTicks(zaman * CLng(10 ^ (7 - sc)))
        End Select
    End Function

    Private Function Plp() As Byte()
        Dim top = BitConverter.ToUInt64(D, P) : P += 8
        If top = ULong.MaxValue Then Return Nothing
        Dim ms As New IO.MemoryStream
        Do
            Dim n = BitConverter.ToInt32(D, P) : P += 4
            If n = 0 Then Exit Do
            ms.Write(Al(n), 0, n)
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function Kodlama(harm As Byte()) As Encoding
        Try
            If harm(4) = 0 Then Return Encoding.GetEncoding(New Globalization.CultureInfo(harm(0) Or CInt(harm(1)) << 8 Or CInt(harm(2) And &HF) << 16).TextInfo.ANSICodePage)
        Catch
        End Try
        Return Encoding.GetEncoding(1252)
    End Function
End Class
