Imports System.Data.SqlClient
Imports JalbeRex.rObredex.Data.Eta.Manage
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup

''' <summary>ManageKasa through the SQL Server stand-in, called the way FrmKasaFis.Kaydet.vb and FrmKasaKarti.Dugmeler.vb call it.</summary>
<Collection("Veritabani")>
Public Class ManageKasaTests

    ''' <summary>
    ''' Fixture shared by the "Veritabani" collection; it gives the connection string and the scalar
    ''' helper Deger.
    ''' </summary>
    Private ReadOnly Sunucu As SqlSunucu

    Public Sub New(sunucu As SqlSunucu)
        Me.Sunucu = sunucu
    End Sub

    ''' <summary>Runs one job of ManageKasa in a transaction of its own, as the voucher form does, and commits it.</summary>
    Private Function Calistir(Of T)(Isle As Func(Of ManageKasa, T)) As T
        Using Baglan As New SqlConnection(Sunucu.BaglantiCumlesi)
            Baglan.Open()
            Dim Tran = Baglan.BeginTransaction
            Dim Cmd As New SqlCommand With {.Connection = Baglan, .Transaction = Tran}
            Dim Sonuc = Isle(New ManageKasa(Cmd, MasterName, KulKod))
            ' The caller reuses this command, so any parameter ManageKasa left on it would leak
            ' into the next statement.
            Assert.Equal(0, Cmd.Parameters.Count)
            Tran.Commit()
            Return Sonuc
        End Using
    End Function

    Private Function Sayi(sql As String) As Decimal
        ' SUM over no rows returns NULL, and CDec of DBNull throws, so a query that finds nothing
        ' fails the test instead of reading as zero.
        Return CDec(Sunucu.Deger(sql))
    End Function

    ''' <summary>A cash card on a leaf ledger account, under a code of its own for the test.</summary>
    Private Function Kart() As String
        ' "T" plus eight hex characters gives each test its own box, customer and account codes.
        Dim Kod = "T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
        Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('100 " & Kod & "','Kasa " & Kod & "')")
        Calistir(Function(m)
                     m.InsertKasa(New List(Of KASAKART) From {New KASAKART With {.KASKOD = Kod, .KASADI = "Kasa " & Kod, .KASMUHKODU = "100 " & Kod, .KASCALFLAG = 1}})
                     Return 0
                 End Function)
        Return Kod
    End Function

    Private Function Satir(GcFlag As Integer, Tutar As Decimal, CarKod As String) As KASAHAR
        ' GcFlag 1 lines post to a "120 " account and others to a "320 " account, each followed by
        ' the customer code. An empty CarKod gives a line with no customer.
        Return New KASAHAR With {.KASHARTAR = Today, .KASHARGCFLAG = GcFlag, .KASHARTUTAR = Tutar, .KASHARISTIPNO = GcFlag,
                                 .KASHARCARKOD = CarKod, .KASHARCARUNVAN = CarKod & " Ltd", .KASHARMUHKOD = If(GcFlag = 1, "120 ", "320 ") & CarKod,
                                 .KASHARACIKLAMA = "Satır " & Tutar}
    End Function

    ''' <summary>
    ''' Unlike the helper in KasaListeTests, the voucher type is passed in rather than taken from
    ''' the first line.
    ''' </summary>
    Private Function Fis(KasKod As String, FisTip As Integer, ParamArray Satirlar() As KASAHAR) As KASAFIS
        Return New KASAFIS With {.KASFISTAR = Today, .KASFISTIPI = FisTip, .KASFISKASKOD = KasKod, .KASFISKASADI = "Kasa " & KasKod,
                                 .KASFISKAYNAK = 38, .KASFISACIKLAMA1 = "Test", .KASAHARLIST = Satirlar.ToList}
    End Function

    Private Function Kaydet(f As KASAFIS) As ManageKasa.IResult
        Return Calistir(Function(m) m.InsertKasaFis(New List(Of KASAFIS) From {f}))(0)
    End Function

    <Fact>
    Public Sub InsertKasaFis_IkiSatirliFis_MuhasebeCariBakiyeSayaclar()
        Dim Kod = Kart()
        ' One debit line of 150.25 for customer C1 and one credit line of 40 for customer C2.
        Dim R = Kaydet(Fis(Kod, 1, Satir(1, 150.25D, "C1" & Kod), Satir(2, 40D, "C2" & Kod)))

        Assert.True(R.RefNo > 0)
        ' Document numbers for this voucher type are "KTH" followed by six digits.
        Assert.Matches("^KTH\d{6}$", R.EvrakNo)
        Dim W = " WHERE KASFISREFNO=" & R.RefNo
        Assert.Equal(150.25D, Sayi("SELECT KASFISBORCTOP FROM KASAFIS" & W))
        Assert.Equal(40D, Sayi("SELECT KASFISALACAKTOP FROM KASAFIS" & W))
        Assert.Equal(CDec(R.MuhRefNo), Sayi("SELECT KASFISMUHREFNO FROM KASAFIS" & W))
        Assert.Equal(CDec(R.CarRefNo), Sayi("SELECT KASFISTOPCARREFNO FROM KASAFIS" & W))
        ' The two lines get sequence numbers 1 and 2, so their sum is 3.
        Assert.Equal(3D, Sayi("SELECT SUM(KASHARSIRANO) FROM KASAHAR WHERE KASHARREFNO=" & R.RefNo))

        ' Ledger voucher: per cash line the card's account and the line's account, balanced.
        Assert.True(R.MuhRefNo > 0)
        Assert.StartsWith("MTH", Sunucu.Deger("SELECT MUHFISNO FROM MUHFIS WHERE MUHFISREFNO=" & R.MuhRefNo).ToString)
        ' Two ledger rows per cash line, four in all.
        Assert.Equal(4D, Sayi("SELECT COUNT(*) FROM MUHHAR WHERE MUHHARREFNO=" & R.MuhRefNo))
        Assert.Equal(150.25D, Sayi("SELECT SUM(MUHHARTUTAR) FROM MUHHAR WHERE MUHHARREFNO=" & R.MuhRefNo & " AND MUHHARBATIPI=1 AND MUHHARMUHKOD='100 " & Kod & "'"))
        ' The credit side totals 190.25: the 150.25 debit line's own account plus the box account
        ' for the 40 credit line.
        Assert.Equal(190.25D, Sayi("SELECT SUM(MUHHARTUTAR) FROM MUHHAR WHERE MUHHARREFNO=" & R.MuhRefNo & " AND MUHHARBATIPI=2"))

        ' One customer voucher per customer, numbered from the top reference.
        Assert.True(R.CarRefNo > 0)
        ' One customer voucher per customer, both under the top reference returned as CarRefNo.
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM CARFIS WHERE CARFISTOPREFNO=" & R.CarRefNo))
        Assert.Equal(150.25D, Sayi("SELECT CARFISALACAKTOP FROM CARFIS WHERE CARFISREFNO=" & R.CarRefNo & " AND CARFISCARKOD='C1" & Kod & "'"))
        ' The second customer voucher takes CarRefNo + 1, and its 40 line is stored with GCFLAG 1.
        Assert.Equal(40D, Sayi("SELECT CARHARTUTAR FROM CARHAR WHERE CARHARGCFLAG=1 AND CARHARREFNO=" & (R.CarRefNo + 1) & " AND CARHARCARKOD='C2" & Kod & "'"))

        ' Balances, log, counters and lock.
        Assert.Equal(150.25D, Sayi("SELECT KASBORC FROM KASMIZDEGER WHERE KASRAKTIP=1 AND KASKOD='" & Kod & "'"))
        Assert.Equal(40D, Sayi("SELECT KASALACAK FROM KASMIZDEGER WHERE KASRAKTIP=1 AND KASKOD='" & Kod & "'"))
        ' The row with KASRAKTIP 3 holds 1 here, and 2 in Mizan_Kasa_BakiyeDovizBazinda; both
        ' equal the number of debit lines.
        Assert.Equal(1D, Sayi("SELECT KASBORC FROM KASMIZDEGER WHERE KASRAKTIP=3 AND KASKOD='" & Kod & "'"))
        ' The card balance is debit minus credit: 150.25 - 40 = 110.25.
        Assert.Equal(110.25D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM SIRKETLOG WHERE SIRLOGMODUL=38 AND SIRLOGKYTREFNO=" & R.RefNo))
        ' The reference counter for this module has reached at least the reference just issued.
        Assert.True(Sayi("SELECT REFNO FROM ETAREFNO WHERE REFMODUL=38") >= R.RefNo)
        Assert.Equal(0D, Sayi("SELECT LOCKDEGER FROM LOCKTABLE WHERE LOCKMODUL=38"))

        ' A second voucher gets new references everywhere.
        Dim R2 = Kaydet(Fis(Kod, 1, Satir(1, 10D, "C1" & Kod)))
        ' R used two customer references (CarRefNo and CarRefNo + 1), so the next one must be
        ' larger than both.
        Assert.True(R2.RefNo > R.RefNo And R2.MuhRefNo > R.MuhRefNo And R2.CarRefNo > R.CarRefNo + 1)
        Assert.NotEqual(R.EvrakNo, R2.EvrakNo)
    End Sub

    <Fact>
    Public Sub InsertKasaFis_DegisenFis_EskiMuhasebeVeCariFisleriniSiler()
        Dim Kod = Kart()
        ' Two customer lines, so the edit below has two customer vouchers to remove.
        Dim R = Kaydet(Fis(Kod, 1, Satir(1, 100D, "C1" & Kod), Satir(1, 50D, "C2" & Kod)))
        Dim f = Fis(Kod, 1, Satir(2, 30D, "C3" & Kod))
        ' Giving the existing reference and document number makes InsertKasaFis replace the
        ' voucher instead of adding a new one.
        f.KASFISREFNO = R.RefNo : f.KASFISEVRAKNO1 = R.EvrakNo
        Dim R2 = Kaydet(f)

        Assert.Equal(R.RefNo, R2.RefNo)
        ' The new line list replaces the old one: only the single 30 line remains under the
        ' reference.
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM KASAHAR WHERE KASHARREFNO=" & R.RefNo))
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM CARFIS WHERE CARFISCARKOD IN ('C1" & Kod & "','C2" & Kod & "')"))
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM CARFIS WHERE CARFISCARKOD='C3" & Kod & "' AND CARFISTOPREFNO=" & R2.CarRefNo))
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM MUHHAR WHERE MUHHARREFNO=" & R2.MuhRefNo))
        ' The old 150 debit is gone and only the 30 credit remains, so the balance is -30.
        Assert.Equal(-30D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
    End Sub

    ''' <summary>
    ''' Mended slip (ManageKasa.KasaToCari): the customer document-number counter was set to
    ''' (last-1) + lines, one short of the last number it handed out, so the next customer voucher
    ''' got the same document number again. Mended too: a series still at 0 gave no number at all.
    ''' </summary>
    <Fact>
    Public Sub KasaToCari_CariEvrakNoSayaciSonNumarayiTutar()
        Dim Kod = Kart()
        ' A series still at 0, as a new company has it, starts at 1.
        Sunucu.Deger("UPDATE EVRAKNO SET EVRNO=0 WHERE EVRNOMODUL=2 AND EVRSIRANO=1")
        ' Both lines belong to C1, so R1 produces one customer voucher and one document number.
        Dim R1 = Kaydet(Fis(Kod, 1, Satir(1, 10D, "C1" & Kod), Satir(1, 11D, "C1" & Kod)))
        Dim R2 = Kaydet(Fis(Kod, 1, Satir(1, 20D, "C2" & Kod)))
        Dim No1 = Sunucu.Deger("SELECT CARFISEVRAKNO1 FROM CARFIS WHERE CARFISTOPREFNO=" & R1.CarRefNo).ToString
        Dim No2 = Sunucu.Deger("SELECT CARFISEVRAKNO1 FROM CARFIS WHERE CARFISTOPREFNO=" & R2.CarRefNo).ToString
        Assert.Equal("CTH000001", No1)
        Assert.Matches("^CTH\d{6}$", No2)
        ' The second voucher's number follows the first directly, with no repeat and no gap.
        Assert.Equal(CInt(No1.Substring(3)) + 1, CInt(No2.Substring(3)))
        ' The counter holds the last number it issued, so the next call continues from No2.
        Assert.Equal(CDec(No2.Substring(3)), Sayi("SELECT EVRNO FROM EVRAKNO WHERE EVRNOMODUL=2 AND EVRSIRANO=1"))
    End Sub

    ''' <summary>
    ''' Mended (ManageKasa.InsertKasaFis): the customer reference counter never moved, so once an edit dropped a
    ''' voucher's customer vouchers, the next voucher took their reference again.
    ''' </summary>
    <Fact>
    Public Sub InsertKasaFis_CariReferansiYenidenVerilmez()
        Dim Kod = Kart()
        Dim R = Kaydet(Fis(Kod, 1, Satir(1, 10D, "C1" & Kod)))
        ' The edit swaps the customer line for a line with no customer, which drops R's customer
        ' voucher.
        Dim f = Fis(Kod, 1, Satir(1, 10D, ""))
        f.KASFISREFNO = R.RefNo : f.KASFISEVRAKNO1 = R.EvrakNo
        Kaydet(f)
        ' The next customer voucher must still get a reference above the one the edit freed.
        Assert.True(Kaydet(Fis(Kod, 1, Satir(1, 20D, "C2" & Kod))).CarRefNo > R.CarRefNo)
    End Sub

    <Fact>
    Public Sub InsertKasa_KartiSilipYenidenYazarBakiyesiniKurar()
        Dim Kod = Kart()
        Assert.Equal(0D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        ' A new card starts with two KASMIZDEGER rows and a zero balance.
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM KASMIZDEGER WHERE KASKOD='" & Kod & "'"))
        Kaydet(Fis(Kod, 1, Satir(1, 75D, "")))
        ' Rewriting the card must keep a single card row, store the new fields, and rebuild the
        ' balance from the 75 movement rather than reset it.
        Calistir(Function(m)
                     m.InsertKasa(New List(Of KASAKART) From {New KASAKART With {.KASKOD = Kod, .KASADI = "Yeni Ad", .KASOZKOD3 = "OZ3", .KASMUHKODU = "100 " & Kod,
                                                                                 .KASTARKONT = 3, .KASENAZTUT = 1234.5D, .KASONAYTAR = #3/4/2025#}})
                     Return 0
                 End Function)
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal("Yeni Ad", Sunucu.Deger("SELECT KASADI FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal("OZ3", Sunucu.Deger("SELECT KASOZKOD3 FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal(1234.5D, Sayi("SELECT KASENAZTUT FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal(#3/4/2025#, CDate(Sunucu.Deger("SELECT KASONAYTAR FROM KASAKART WHERE KASKOD='" & Kod & "'")))
        ' The balance comes from the saved movements, not from the card object, which carries
        ' none.
        Assert.Equal(75D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM SIRKETLOG WHERE SIRLOGMODUL=37 AND SIRLOGKONU=1 AND SIRLOGKYTTIPI=1 AND SIRLOGKYTKODU='" & Kod & "'"))
    End Sub

    <Fact>
    Public Sub DeleteKasa_HareketsizKartiBakiyeVeKaydiylaSiler()
        Dim Kod = Kart()
        Calistir(Function(m)
                     ' The card has no movements, so its balance rows and log rows go with it.
                     m.DeleteKasa(Kod, True)
                     Return 0
                 End Function)
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASAKART WHERE KASKOD='" & Kod & "'"))
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASMIZDEGER WHERE KASKOD='" & Kod & "'"))
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM SIRKETLOG WHERE SIRLOGKONU=1 AND SIRLOGKYTKODU='" & Kod & "'"))
    End Sub

    <Fact>
    Public Sub DeleteKasaTopRefFis_UstReferanstakiFisleriSilerBakiyeyiDuzeltir()
        Dim Kod = Kart()
        Dim R = Kaydet(Fis(Kod, 2, Satir(2, 60D, "")))
        ' The top reference is set straight in SQL so that deleting by top reference has something
        ' to find.
        Sunucu.Deger("UPDATE KASAFIS SET KASFISTOPREFNO=77777 WHERE KASFISREFNO=" & R.RefNo)
        Calistir(Function(m)
                     m.DeleteKasaTopRefFis(77777, True)
                     Return 0
                 End Function)
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASAFIS WHERE KASFISREFNO=" & R.RefNo))
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASAHAR WHERE KASHARREFNO=" & R.RefNo))
        ' The 60 credit disappears with the voucher, bringing the balance back from -60 to 0.
        Assert.Equal(0D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
    End Sub

    <Fact>
    Public Sub FaturaToKasa_NakitOdemeSatirlarindanKasaFisiYazar()
        Dim Kod = Kart()
        Dim FatRef = New Random().Next(100000, 900000)
        ' A cash payment row for the invoice on this box, with amount 500 and the box code in
        ' FFTKARTKOD.
        Sunucu.Deger("INSERT INTO FATFISTOPLAM (FFTREFNO,FFTTAMSAYI2,FFTTUTAR,FFTKARTKOD,FFTEVRAKNO1,FFTVADETAR,FFTBASLIK) VALUES (" & FatRef & ",2,500,'" & Kod & "','K1','19000101','Nakit')")
        Dim R = Calistir(Function(m) m.FaturaToKasa(New ObredexCommon.Obredex.Data.Eta.Models.ModelFaturaGrup.FATFIS With {
                             .FATFISREFNO = FatRef, .FATFISTIPI = 1, .FATFISTAR = Today, .FATFISGCFLAG = 2, .FATFISGENTOPLAM = 500D,
                             .FATFISEVRAKNO1 = "F1", .FATFISCARKOD = "C" & Kod, .FATFISCARUNVAN = "Müşteri"}))
        ' The invoice becomes a cash voucher with source 3, and its 500 is posted as a debit on
        ' the box.
        Assert.True(R.RefNo > 0)
        Assert.Equal(500D, Sayi("SELECT KASFISBORCTOP FROM KASAFIS WHERE KASFISKAYNAK=3 AND KASFISREFNO=" & R.RefNo))
        Assert.Equal(500D, Sayi("SELECT KASHARTUTAR FROM KASAHAR WHERE KASHARKASKOD='" & Kod & "' AND KASHARREFNO=" & R.RefNo))
        ' Mended: a failing step (here the invoice's cash voucher is still stored under its reference) gave the
        ' same empty result as an invoice with no cash rows.
        Assert.ThrowsAny(Of Exception)(Sub() Calistir(Function(m) m.FaturaToKasa(New ObredexCommon.Obredex.Data.Eta.Models.ModelFaturaGrup.FATFIS With {
                             .FATFISREFNO = FatRef, .FATFISKASREFNO = R.RefNo, .FATFISTIPI = 1, .FATFISTAR = Today, .FATFISGCFLAG = 2})))
    End Sub

    ''' <summary>The second voucher of a list fails after the first is fully written; the caller's rollback leaves nothing.</summary>
    <Fact>
    Public Sub InsertKasaFis_HataliFis_GeriAlinincaIzBirakmaz()
        Dim Kod = Kart()
        ' Row counts of the touched tables and the sums of the two counters are added into one
        ' number. Any row or counter change left behind would change it.
        Dim Say = "SELECT (SELECT COUNT(*) FROM KASAFIS)+(SELECT COUNT(*) FROM KASAHAR)+(SELECT COUNT(*) FROM MUHFIS)+(SELECT COUNT(*) FROM CARFIS)+(SELECT COUNT(*) FROM SIRKETLOG)+(SELECT SUM(EVRNO) FROM EVRAKNO)+(SELECT SUM(REFNO) FROM ETAREFNO)"
        Dim Once = Sayi(Say)
        Using Baglan As New SqlConnection(Sunucu.BaglantiCumlesi)
            Baglan.Open()
            Dim Tran = Baglan.BeginTransaction
            Dim Cmd As New SqlCommand With {.Connection = Baglan, .Transaction = Tran}
            Dim Hatali = Fis(Kod, 1, Satir(1, 6D, "C2" & Kod))
            ' A Nothing line makes the second voucher fail after the first voucher has been fully
            ' written on the same transaction.
            Hatali.KASAHARLIST.Add(Nothing)
            Assert.ThrowsAny(Of Exception)(Sub() Call New ManageKasa(Cmd, MasterName, KulKod).InsertKasaFis(New List(Of KASAFIS) From {Fis(Kod, 1, Satir(1, 5D, "C1" & Kod)), Hatali}))
            ' Rollback undoes the first voucher too; the checks below show no row, number or
            ' balance is left.
            Tran.Rollback()
        End Using
        Assert.Equal(Once, Sayi(Say))
        Assert.Equal(0D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
    End Sub

    ''' <summary>
    ''' Mended (ManageKasa.InsertKasaFis): the module lock was released only on success, so a rejected ledger
    ''' account or a failing line left it taken for a caller that commits, or runs without a transaction.
    ''' </summary>
    <Fact>
    Public Sub InsertKasaFis_RetVeHatadaKilitBirakilir()
        Dim Kod = Kart(), Kod2 = Kart(), Kutu = 0
        ' With a blank ledger account the save is refused: it returns Nothing and shows a message
        ' box, which Kutulu closes.
        Sunucu.Deger("UPDATE KASAKART SET KASMUHKODU='' WHERE KASKOD='" & Kod & "'")
        ' Calistir commits after the refusal, so the lock check below reads the committed state.
        Assert.True(Kutulu(Function() Calistir(Function(m) m.InsertKasaFis(New List(Of KASAFIS) From {Fis(Kod, 1, Satir(1, 5D, ""))})) Is Nothing, Kutu))
        Assert.Equal(0D, Sayi("SELECT LOCKDEGER FROM LOCKTABLE WHERE LOCKMODUL=38"))
        Using Baglan As New SqlConnection(Sunucu.BaglantiCumlesi)
            Baglan.Open()
            Dim Hatali = Fis(Kod2, 1, Satir(1, 6D, ""))
            Hatali.KASAHARLIST.Add(Nothing)
            ' This command has no transaction, so whatever the failing save writes stays,
            ' including the lock.
            Assert.ThrowsAny(Of Exception)(Sub() Call New ManageKasa(New SqlCommand With {.Connection = Baglan}, MasterName, KulKod).InsertKasaFis(New List(Of KASAFIS) From {Hatali}))
        End Using
        Assert.Equal(0D, Sayi("SELECT LOCKDEGER FROM LOCKTABLE WHERE LOCKMODUL=38"))
    End Sub

    ''' <summary>Runs a check whose failure shows a message box; every box is closed and counted.</summary>
    Private Function Kutulu(Kontrol As Func(Of Boolean), ByRef Kutular As Integer) As Boolean
        Dim Sayac = 0
        ' A WinForms timer ticks only while a message loop runs, such as the one a modal box
        ' keeps, so boxes shown during Kontrol are found and closed.
        Dim Zaman As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Zaman.Tick, Sub()
                                   ' ToList takes a copy first, because closing a form changes
                                   ' Application.OpenForms during the loop.
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name.Contains("MessageBox")).ToList
                                       Sayac += 1 : f.Close()
                                   Next
                               End Sub
        Zaman.Start()
        Try
            Return Kontrol()
        Finally
            Zaman.Dispose()
            ' Set in Finally, so the count is written even when Kontrol throws.
            Kutular = Sayac
        End Try
    End Function

    <Fact>
    Public Sub Controls_Muhasebe_YalnizKayitliYaprakHesabiKabulEder()
        Dim Kod = Kart()
        ' A parent account and its child, so the check can tell leaf accounts from non-leaf ones.
        Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('101 " & Kod & "','Üst'),('101 " & Kod & " 01','Alt')")
        Dim Kontrol As New ObredexCommon.Obredex.Data.Eta.Controls(Islemler.Command)
        Dim Kutu = 0
        ' Kutu is overwritten on each call, so every count check below covers only the call just
        ' before it.
        Assert.True(Kutulu(Function() Kontrol.Muhasebe("100 " & Kod), Kutu))
        Assert.Equal(0, Kutu)
        Assert.True(Kutulu(Function() Kontrol.Muhasebe("101 " & Kod & " 01"), Kutu))
        Assert.False(Kutulu(Function() Kontrol.Muhasebe("101 " & Kod), Kutu))
        ' A registered account that has a child is refused with one message box.
        Assert.Equal(1, Kutu)
        ' An account that is not registered is refused the same way, also with one box.
        Assert.False(Kutulu(Function() Kontrol.Muhasebe("999 " & Kod), Kutu))
        Assert.Equal(1, Kutu)
        Assert.Equal(0, Islemler.Command.Parameters.Count)
    End Sub

    <Fact>
    Public Sub Controls_KasaCalisma_TarihPenceresi()
        Dim Kontrol As New ObredexCommon.Obredex.Data.Eta.Controls(Islemler.Command)
        Dim Kutu = 0
        Assert.True(Kutulu(Function() Kontrol.KasaCalisma(0, #1/1/2000#), Kutu))
        Assert.True(Kutulu(Function() Kontrol.KasaCalisma(1, Now), Kutu))
        ' (DayOfWeek + 6) Mod 7 counts the days back to Monday; on a Wednesday, DayOfWeek is 3, so
        ' this goes back 2 days. Mode 2 accepts dates from this week's Monday.
        Assert.True(Kutulu(Function() Kontrol.KasaCalisma(2, Today.AddDays(-((CInt(Today.DayOfWeek) + 6) Mod 7))), Kutu))
        Assert.True(Kutulu(Function() Kontrol.KasaCalisma(3, New Date(Today.Year, Today.Month, 1)), Kutu))
        Assert.True(Kutulu(Function() Kontrol.KasaCalisma(4, New Date(Today.Year, 12, 31)), Kutu))
        Assert.Equal(0, Kutu)
        ' Mode 1 accepts any time today (Now passed) but refuses yesterday. Modes 2 to 4 refuse
        ' dates outside the current week, month and year.
        Assert.False(Kutulu(Function() Kontrol.KasaCalisma(1, Today.AddDays(-1)), Kutu))
        Assert.Equal(1, Kutu)
        Assert.False(Kutulu(Function() Kontrol.KasaCalisma(2, Today.AddDays(-7)), Kutu))
        Assert.False(Kutulu(Function() Kontrol.KasaCalisma(3, Today.AddMonths(1)), Kutu))
        Assert.False(Kutulu(Function() Kontrol.KasaCalisma(4, Today.AddYears(-1)), Kutu))
    End Sub

    <Fact>
    Public Sub Mizan_Kasa_BakiyeDovizBazinda()
        Dim Kod = Kart()
        Dim S1 = Satir(1, 100D, "") : S1.KASHARDOVKOD = "USD" : S1.KASHARDOVTUTAR = 3D
        Dim S2 = Satir(2, 50D, "") : S2.KASHARDOVKOD = "EUR" : S2.KASHARDOVTUTAR = 1.5D
        Kaydet(Fis(Kod, 1, S1, S2, Satir(1, 7D, "")))
        Dim W = " FROM KASMIZDEGER WHERE KASKOD='" & Kod & "' AND "
        ' TL totals sit in the KASRAKTIP 1 row with an empty currency code: 100 + 7 = 107.
        Assert.Equal(107D, Sayi("SELECT KASBORC" & W & "KASRAKTIP=1 AND KASDOVKOD=''"))
        Assert.Equal(3D, Sayi("SELECT KASBORC" & W & "KASRAKTIP=2 AND KASDOVKOD='USD'"))
        Assert.Equal(1.5D, Sayi("SELECT KASALACAK" & W & "KASRAKTIP=2 AND KASDOVKOD='EUR'"))
        ' Two of the three lines are debits.
        Assert.Equal(2D, Sayi("SELECT KASBORC" & W & "KASRAKTIP=3"))
        ' The card balance counts TL amounts only: 107 - 50 = 57; the foreign amounts do not
        ' change it.
        Assert.Equal(57D, Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'"))
    End Sub

    <Fact>
    Public Sub Genel_KilitSayaclarVeBasliklar()
        Using Baglan As New SqlConnection(Sunucu.BaglantiCumlesi)
            Baglan.Open()
            Dim Cmd As New SqlCommand With {.Connection = Baglan, .Transaction = Baglan.BeginTransaction}
            Dim Genel As New ObredexCommon.Obredex.Data.Eta.Genel(Cmd)
            ' The lock row is deleted first, so GetLockTable has to create it.
            Cmd.CommandText = "DELETE FROM LOCKTABLE WHERE LOCKMODUL=38" : Cmd.ExecuteNonQuery()
            ' Taking the lock sets it to 1 and SetLockTable releases it to 0, the value the
            ' InsertKasaFis tests expect afterwards.
            Genel.GetLockTable(38, Cmd)
            Cmd.CommandText = "SELECT LOCKDEGER FROM LOCKTABLE WHERE LOCKMODUL=38"
            Assert.Equal(1, CInt(Cmd.ExecuteScalar))
            Genel.SetLockTable(38, Cmd)
            Cmd.CommandText = "SELECT LOCKDEGER FROM LOCKTABLE WHERE LOCKMODUL=38"
            Assert.Equal(0, CInt(Cmd.ExecuteScalar))

            ' Two calls on the same series give consecutive "KVR" numbers.
            Dim No1 = Genel.GetEtaEvrakNo(38, 3)
            Dim No2 = Genel.GetEtaEvrakNo(38, 3)
            Assert.Matches("^KVR\d{6}$", No1)
            Assert.Equal(CInt(No1.Substring(3)) + 1, CInt(No2.Substring(3)))
            ' A series that does not exist gives an empty string, not an exception.
            Assert.Equal("", Genel.GetEtaEvrakNo(38, 99))

            Dim Ref = Genel.GetEtaRefNo(38, Cmd)
            Assert.Equal(Ref, Genel.GetEtaRefNo(38))
            ' Setting Ref + 5 and then the lower Ref leaves the counter where the first call put
            ' it; the read then gives Ref + 6.
            Genel.SetEtaRefNo(38, Ref + 5)
            Genel.SetEtaRefNo(38, Ref)
            Assert.Equal(Ref + 6, Genel.GetEtaRefNo(38))

            ' The default captions of the card module's fields, read through Titles.
            Dim Baslik As New ObredexCommon.Obredex.Data.Eta.Titles(Cmd, ObredexCommon.Obredex.Enums.Moduller.KasaKartlar)
            Assert.Equal("Özel Kod 5", Baslik.Islem(ObredexCommon.Obredex.Data.Eta.Titles.Type.OzelKod).Saha5)
            Assert.Equal("Açıklama 3", Baslik.Islem(ObredexCommon.Obredex.Data.Eta.Titles.Type.FisAlan).Saha3)
            Assert.Equal(0, Cmd.Parameters.Count)
            ' Rolled back, so the lock, number and reference changes stay out of the shared
            ' database.
            Cmd.Transaction.Rollback()
        End Using
    End Sub

End Class
