Imports System.Reflection
Imports DevExpress.XtraEditors
Imports JalbeRex.rObredex.Data.Eta.Manage
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup

''' <summary>The cash card (FrmKasaKarti) and the card list (FrmListKasaKart), run as the main menu opens them.</summary>
<Collection("Veritabani")>
Public Class KasaKartiTests

    ''' <summary>
    ''' Database fixture that the "Veritabani" collection hands in. Every helper below reads and
    ''' writes through it: Deger runs a query, BaglantiCumlesi opens raw connections, and Veri is
    ''' the folder for exported files.
    ''' </summary>
    Private ReadOnly Sunucu As SqlSunucu
    ''' <summary>
    ''' Shared so that every test instance in this class draws from one counter. The codes stay
    ''' distinct within a run even though xUnit builds a new instance for each test.
    ''' </summary>
    Private Shared Sayac As Integer

    Public Sub New(sunucu As SqlSunucu)
        ' Turkish culture makes the form parse "1234,5" as 1234.5 and "15.03.2024" as
        ' day.month.year. It also makes grid values print with a decimal comma, which the K2
        ' assertion relies on when it strips ",000000000".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Me.Sunucu = sunucu
    End Sub

    ''' <summary>
    ''' Increments first and then pads to three digits, so the first call gives "KK001" and the
    ''' seventh gives "KK007". Past 999 the format just widens ("KK1000"). Codes are ordered as
    ''' strings wherever the form navigates or takes MIN/MAX.
    ''' </summary>
    Private Shared Function YeniKod() As String
        Sayac += 1
        Return "KK" & Sayac.ToString("000")
    End Function

    ''' <summary>Answers the first modal form of type T: runs Isle on it once it is shown.</summary>
    Private Shared Function Pencere(Of T As Form)(Isle As Action(Of T)) As Func(Of Form, Boolean)
        ' Returns a predicate for the handler list: False lets another entry try the form. For a
        ' match, BeginInvoke queues Isle on the form's thread instead of running it at once, so
        ' the form is up and loaded when Isle touches its controls. True marks the form as taken.
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   f.BeginInvoke(Sub() Isle(CType(f, T)))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Calls the editor's non-public "DugmeTikla" through reflection with the button at Index, as a
    ''' click on that button would. Index 0 is the first button (the pickers), 1 the second. An
    ''' absent method name makes GetMethod return Nothing and the call fail.
    ''' </summary>
    Private Shared Sub Dugme(Ed As ButtonEdit, Index As Integer)
        GetType(ButtonEdit).GetMethod("DugmeTikla", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ed, {Ed.Properties.Buttons(Index)})
    End Sub

    ''' <summary>
    ''' Raises the protected OnDoubleClick by reflection so the control's DoubleClick handlers run.
    ''' Callers set FocusedRowHandle first because the handler acts on the focused row.
    ''' </summary>
    Private Shared Sub CiftTikla(Gc As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Gc, {EventArgs.Empty})
    End Sub

    ''' <summary>The card list as the main menu opens it.</summary>
    Private Shared Function Liste() As FrmListKasaKart
        ' Bekle after Show lets the list's startup work finish before the caller reads the grid.
        Dim L As New FrmListKasaKart(False)
        L.Show()
        Ekran.Bekle()
        Return L
    End Function

    ''' <summary>The card opened as its callers open it (eski_kasakart, then shown).</summary>
    Private Shared Function Ac(Kod As String) As FrmKasaKarti
        ' eski_kasakart runs before Show, so the form's Load comes after the card is loaded. The
        ' K2 test checks that this order keeps the loaded lookup values.
        Dim K As New FrmKasaKarti
        K.eski_kasakart(Kod)
        K.Show()
        Ekran.Bekle()
        Return K
    End Function

    ''' <summary>A card written straight to the table (extra columns as "COL1,COL2" and "v1,v2"), on a ledger account of its own.</summary>
    Private Function Kart(Optional Kolonlar As String = "", Optional Degerler As String = "") As String
        ' The ledger account "100 KKnnn" is written first so the card points at an account that
        ' exists, since save refuses unknown accounts. Degerler goes into the SQL as raw literals,
        ' so strings carry their own quotes. Kart("KASCALFLAG","2") gives columns
        ' KASKOD,KASADI,KASMUHKODU,KASSEVNO,KASCALFLAG with values 'KK003','Kasa KK003','100
        ' KK003',1,2.
        Dim Kod = YeniKod()
        Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('100 " & Kod & "','Kasa " & Kod & "')")
        Sunucu.Deger("INSERT INTO KASAKART (KASKOD,KASADI,KASMUHKODU,KASSEVNO" & If(Kolonlar = "", "", "," & Kolonlar) &
                     ") VALUES ('" & Kod & "','Kasa " & Kod & "','100 " & Kod & "',1" & If(Kolonlar = "", "", "," & Degerler) & ")")
        Return Kod
    End Function

    ''' <summary>A one-line collection voucher on the card, saved by ManageKasa as the voucher form saves it.</summary>
    Private Function Fis(Kod As String, Tutar As Decimal) As Integer
        ' Uses its own connection and transaction. ManageKasa runs on Cmd inside Tran, and the
        ' Commit makes the voucher visible to the forms' connections. If InsertKasaFis throws, the
        ' Using disposes the connection uncommitted and nothing is kept.
        Using Baglan As New SqlClient.SqlConnection(Sunucu.BaglantiCumlesi)
            Baglan.Open()
            Dim Tran = Baglan.BeginTransaction
            Dim Cmd As New SqlClient.SqlCommand With {.Connection = Baglan, .Transaction = Tran}
            ' One line for the given amount against a current account "C" plus the card code,
            ' posted to ledger "120 C" plus the code. These values let later assertions tell this
            ' movement apart.
            Dim Satir As New KASAHAR With {.KASHARTAR = Today, .KASHARGCFLAG = 1, .KASHARTUTAR = Tutar, .KASHARISTIPNO = 1,
                .KASHARCARKOD = "C" & Kod, .KASHARCARUNVAN = "C" & Kod, .KASHARMUHKOD = "120 C" & Kod, .KASHARACIKLAMA = "Tahsil " & Kod}
            Dim R = New ManageKasa(Cmd, MasterName, KulKod).InsertKasaFis(New List(Of KASAFIS) From {New KASAFIS With {
                .KASFISTAR = Today, .KASFISTIPI = 1, .KASFISKASKOD = Kod, .KASFISKASADI = "Kasa " & Kod, .KASFISKAYNAK = 38,
                .KASAHARLIST = New List(Of KASAHAR) From {Satir}}})
            ' RefNo of the single voucher is returned. K12 compares it with the voucher the
            ' movement list opens.
            Tran.Commit()
            Return R(0).RefNo
        End Using
    End Function

    ''' <summary>
    ''' Convert.ToString turns both a missing row (Nothing) and a NULL column (DBNull) into "".
    ''' Tests read Deger("KASKOD", Kod) = "" as "no such card".
    ''' </summary>
    Private Function Deger(Alan As String, Kod As String) As String
        Return Convert.ToString(Sunucu.Deger("SELECT " & Alan & " FROM KASAKART WHERE KASKOD='" & Kod & "'"))
    End Function

    ' ---- FrmKasaKarti ----

    <Fact>
    Public Sub K1_Yeni_EkraniBosKartaCevirir()
        ' Each test wraps its work in an Ekran. It collects shown messages in Mesajlar, takes
        ' answers to questions from Cevap, and handles modal forms through Pencereler.
        Using E As New Ekran
            Dim K = Ac(Kart())
            ' An existing card is opened first so that Yeni has filled boxes and enabled buttons
            ' to clear.
            K.btnYeni.PerformClick()
            Assert.Equal("Yeni Kart", K.txtdurum.Text)
            Assert.Equal("", K.txtkaskod.Text & K.txtkasadi.Text & K.txtkasmuhkodu.Text)
            Assert.False(K.txtkaskod.Properties.ReadOnly)
            ' Or on Booleans evaluates all three, so the assertion fails if any one of delete,
            ' next or new-movement stays enabled on a blank card.
            Assert.False(K.btnSil.Enabled Or K.btnSonraki.Enabled Or K.btnYeniHareket.Enabled)
            Assert.Equal(0, CInt(K.txtkascalflag.EditValue))
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>
    ''' C3 + K4: the list's "Yeni" opens a new card; "Kaydet" writes the card, its log row and balance rows.
    ''' Mended: a new card was inserted with the empty level box (KASSEVNO 0), so when it was opened again
    ''' its own creator (level 1) was refused every save with "Kullanıcı Yetki Hatası".
    ''' </summary>
    <Fact>
    Public Sub K4_ListedenYeniKartKaydedilirTekrarAcilipGuncellenir()
        ' BarButtonItem1 is the list's "Yeni". The card it opens is not modal, so Ekran.Acik finds
        ' it after Bekle instead of a Pencere handler.
        Using E As New Ekran
            Dim L = Liste()
            L.BarButtonItem1.PerformClick()
            Ekran.Bekle()
            Dim K = Ekran.Acik(Of FrmKasaKarti)()
            Assert.Equal("Yeni Kart", K.txtdurum.Text)
            ' Only the ledger account is written by hand. The card row itself must come from the
            ' form's save.
            Dim Kod = YeniKod()
            Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('100 " & Kod & "','Kasa')")
            K.txtkaskod.Text = Kod
            K.txtkasadi.Text = "Kasa " & Kod
            K.txtkasyetkili.Text = "Ali"
            K.txtkasmuhkodu.Text = "100 " & Kod
            K.txtkasdovkod.Text = "TL"
            K.txtkasenaz.Text = "1234,5"
            K.txtkassontahsiltar.Text = "15.03.2024"
            K.txtkascalflag.EditValue = 2
            K.btnKaydet.PerformClick()
            ' The confirmation question and the success message arrive in this order, and the save
            ' went ahead on the answer Ekran gave by default.
            Assert.Equal({"Kayıt Yapılsın Mı ?", "Kayıt Başarıyla Yapıldı ..."}, E.Mesajlar)
            Assert.Equal("Eski Kart", K.txtdurum.Text)
            ' KASSEVNO must be 1 here, the level that lets the same user save this card again
            ' below.
            Assert.Equal("Ali|100 " & Kod & "|TL|2|1", String.Join("|", Deger("KASYETKILI", Kod), Deger("KASMUHKODU", Kod),
                Deger("KASDOVKOD", Kod), Deger("KASCALFLAG", Kod), Deger("KASSEVNO", Kod)))
            Assert.Equal(1234.5D, CDec(Deger("KASENAZTUT", Kod)))
            Assert.Equal(#3/15/2024#, CDate(Deger("KASSONTAHTAR", Kod)))
            ' Module 37 in SIRKETLOG is the card module's creation log, which must name ADMIN as
            ' creator.
            Assert.Equal("ADMIN", Convert.ToString(Sunucu.Deger("SELECT SIRLOGILKKULKOD FROM SIRKETLOG WHERE SIRLOGMODUL=37 AND SIRLOGKYTKODU='" & Kod & "'")))
            Assert.True(CInt(Sunucu.Deger("SELECT COUNT(*) FROM KASMIZDEGER WHERE KASKOD='" & Kod & "'")) > 0)
            K.Close()

            ' Cleared so that the second save's messages are compared on their own.
            E.Mesajlar.Clear()
            ' The card is reopened through eski_kasakart, the path where the stored KASSEVNO
            ' decides whether this user may save.
            Dim K2 = Ac(Kod)
            K2.txtkasyetkili.Text = "Veli"
            K2.btnKaydet.PerformClick()
            Assert.Equal({"Kayıt Yapılsın Mı ?", "Kayıt Başarıyla Yapıldı ..."}, E.Mesajlar)
            Assert.Equal("Veli", Deger("KASYETKILI", Kod))
            ' The voucher save still takes its lock after a card update removed the card module's lock row.
            Assert.True(Fis(Kod, 1D) > 0)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>Mended: the limits went through Single, so 12.345.678,91 was stored as 12345680.</summary>
    <Fact>
    Public Sub K4_TutarSinirlariTamKaydedilir()
        ' Both limits need more than the roughly seven significant digits a Single keeps.
        ' 12345678,91 has ten, so the stored values are compared exactly as Decimal.
        Using E As New Ekran
            Dim Kod = Kart()
            Dim K = Ac(Kod)
            K.txtkasenaz.Text = "12345678,91"
            K.txtkasencok.Text = "1234567,89"
            K.btnKaydet.PerformClick()
            Assert.Equal(12345678.91D, CDec(Deger("KASENAZTUT", Kod)))
            Assert.Equal(1234567.89D, CDec(Deger("KASENFAZLATUT", Kod)))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K4_KaydetVeYeni_KaydedipEkraniTemizler()
        Using E As New Ekran
            ' The form is built without eski_kasakart or yeni_kasakarti, and btnYeni puts it into
            ' the new-card state.
            Dim K As New FrmKasaKarti
            K.Show()
            Ekran.Bekle()
            K.btnYeni.PerformClick()
            Dim Kod = YeniKod()
            K.txtkaskod.Text = Kod
            K.txtkasadi.Text = "Kasa " & Kod
            ' Ledger code stays empty. This save succeeds, while K4_KaydetKurallari shows that an
            ' unknown code is refused.
            K.btnKaydetYeni.PerformClick()
            Assert.Equal("Kasa " & Kod, Deger("KASADI", Kod))
            Assert.Equal("Yeni Kart", K.txtdurum.Text)
            Assert.Equal("", K.txtkaskod.Text)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>Save refuses: an empty code, a code already taken by a new card, an unknown ledger account, a card above the user's level.</summary>
    <Fact>
    Public Sub K4_KaydetKurallari()
        ' Three saves on one form, each refused with exactly one message. The first has an empty
        ' code, the second an existing code, the third a fresh code with account "999 YOK". The
        ' name box keeps "Başka" through the third try.
        Using E As New Ekran
            Dim Var = Kart()
            Dim K As New FrmKasaKarti
            K.yeni_kasakarti()
            K.Show()
            Ekran.Bekle()
            K.btnKaydet.PerformClick()
            K.txtkaskod.Text = Var
            K.txtkasadi.Text = "Başka"
            K.btnKaydet.PerformClick()
            Dim Kod = YeniKod()
            K.txtkaskod.Text = Kod
            K.txtkasmuhkodu.Text = "999 YOK"
            K.btnKaydet.PerformClick()
            Assert.Equal({"Lütfen Kasa Kodu Giriniz..", "Belirtmiş Olduğunuz Kasa Kodu Daha Önce Tanımlanmış ...",
                          "Seçmiş Olduğunuz Muhasebe Kartı Tabloda Kayıtlı Değil ..."}, E.Mesajlar)
            ' The refused duplicate did not overwrite the existing card's name, and the third code
            ' was never inserted.
            Assert.Equal("Kasa " & Var, Deger("KASADI", Var))
            Assert.Equal("", Deger("KASKOD", Kod))

            E.Mesajlar.Clear()
            Dim Ust = Kart("KASSEVNO", "0")
            ' KASSEVNO 0 puts the card above the ADMIN user's level, so the edit below is refused
            ' with one message and the name stays.
            Sunucu.Deger("UPDATE KASAKART SET KASSEVNO=0 WHERE KASKOD='" & Ust & "'")
            Dim K2 = Ac(Ust)
            K2.txtkasadi.Text = "Değişti"
            K2.btnKaydet.PerformClick()
            Assert.Equal({"Kullanıcı Yetki Hatası ..."}, E.Mesajlar)
            Assert.Equal("Kasa " & Ust, Deger("KASADI", Ust))
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>
    ''' K2 from the list (C2, browse mode). Mended: the form's Load, which runs after eski_kasakart, put the
    ''' working, reverse-balance and date-check lookups back to 1/1/0, so the card showed and re-saved wrong values;
    ''' and the save left out the three dates of "Tarih Bilgileri", so every save put them back to 1900.
    ''' </summary>
    <Fact>
    Public Sub K2_ListedenAcilanKartDegerleriniGosterirVeKorur()
        Using E As New Ekran
            ' Lookups 2, 2, 3 and a name and date are set in SQL, the date as 'yyyyMMdd' literal.
            ' Fis adds 75 so the balance grid has a value to show.
            Dim Kod = Kart("KASCALFLAG,KASTERSBAK,KASTARKONT,KASYETKILI,KASSONTEDTAR", "2,2,3,'Ayşe','20240316'")
            Fis(Kod, 75D)
            Dim L = Liste()
            L.txtarama.Text = Kod
            ' Bekle lets the search filter run before the row count is read.
            Ekran.Bekle()
            Assert.Equal(1, L.GridViewKasaKartListesi.DataRowCount)
            Dim Goruldu = ""
            E.Pencereler.Add(Pencere(Of FrmKasaKarti)(Sub(f)
                                                           Goruldu = String.Join("|", f.txtdurum.Text, f.txtkasyetkili.Text, f.txtkascalflag.EditValue,
                                                               f.txtkastersbak.EditValue, f.txtkastarkontrol.EditValue, f.txtkassontediyetar.Text, f.GridViewKasaBakiye.GetRowCellValue(0, "BAKIYE1"))
                                                           f.btnKaydet.PerformClick()
                                                           f.Close()
                                                       End Sub))
            L.BarButtonItem2.PerformClick()
            ' The balance cell formats under tr-TR as "75,000000000". Removing ",000000000" leaves
            ' "75" for a plain string compare.
            Assert.Equal("Eski Kart|Ayşe|2|2|3|16.03.2024|75", Goruldu.Replace(",000000000", ""))
            Assert.Equal("2|2|3", String.Join("|", Deger("KASCALFLAG", Kod), Deger("KASTERSBAK", Kod), Deger("KASTARKONT", Kod)))
            Assert.Equal(#3/16/2024#, CDate(Deger("KASSONTEDTAR", Kod)))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K3_GezintiKodSirasiniIzler()
        Using E As New Ekran
            ' Two consecutive Kart calls give codes with A before B, so Next from A lands on B as
            ' long as no other code sorts between them.
            Dim A = Kart(), B = Kart()
            Dim K = Ac(A)
            K.btnSonraki.PerformClick()
            Assert.Equal(B, K.txtkaskod.Text)
            ' btnOnceki is reached through a non-public property by reflection and clicked like
            ' the other bar items.
            CType(GetType(FrmKasaKarti).GetProperty("btnOnceki", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(K), DevExpress.XtraBars.BarItem).PerformClick()
            Assert.Equal(A, K.txtkaskod.Text)
            K.btnIlk.PerformClick()
            ' First and last are taken over the whole table, not only this test's cards.
            Assert.Equal(Sunucu.Deger("SELECT MIN(KASKOD) FROM KASAKART").ToString, K.txtkaskod.Text)
            K.btnSon.PerformClick()
            Assert.Equal(Sunucu.Deger("SELECT MAX(KASKOD) FROM KASAKART").ToString, K.txtkaskod.Text)
            ' Next from the last card finds nothing. The one message is the only one so far, and
            ' the code box keeps the last card.
            K.btnSonraki.PerformClick()
            Assert.Equal({"Kayıt Bulunamadı ..."}, E.Mesajlar)
            ' Unsaved edits: "No" to the question keeps the card.
            E.Cevap = Function(m) DialogResult.No
            K.txtkasadi.Text = "Değişti"
            K.btnIlk.PerformClick()
            Assert.Equal(Sunucu.Deger("SELECT MAX(KASKOD) FROM KASAKART").ToString, K.txtkaskod.Text)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K5_Sil_HareketsizKartSilinirHareketliKartSilinmez()
        Using E As New Ekran
            Dim Kod = Kart(), Hareketli = Kart()
            Fis(Hareketli, 10D)
            Dim K = Ac(Hareketli)
            K.btnSil.PerformClick()
            Assert.Equal({"Hareket Görmüş Kasa Kartı İptal Edilemez..."}, E.Mesajlar)
            Assert.Equal(Hareketli, Deger("KASKOD", Hareketli))

            E.Mesajlar.Clear()
            ' "Yes" to delete, "No" to the second question (abort?).
            E.Cevap = Function(m) If(m.StartsWith("İşlemi Kesmek"), DialogResult.No, DialogResult.Yes)
            ' Loads the movement-free card into the same shown form instead of opening a new one.
            K.eski_kasakart(Kod)
            K.btnSil.PerformClick()
            ' Last is used because the two questions come before the confirmation in Mesajlar.
            ' After the delete the form drops back to a blank new card.
            Assert.Equal("Kayıt Silindi ...", E.Mesajlar.Last)
            Assert.Equal("", Deger("KASKOD", Kod))
            Assert.Equal("Yeni Kart", K.txtdurum.Text)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K6_SonKodButonu_EnBuyukEslesenVeyaSonEklenenKod()
        Using E As New Ekran
            Dim K As New FrmKasaKarti
            K.yeni_kasakarti()
            K.Show()
            Ekran.Bekle()
            ' Cards are added after the form is open, and the button reads the table at click
            ' time.
            Dim A = Kart(), B = Kart()
            ' "KK*" with the second button must give the largest code matching KK. The * behaves
            ' like the LIKE 'KK%' used for the expected value.
            K.txtkaskod.Text = "KK*"
            Dugme(K.txtkaskod, 1)
            Assert.Equal(Sunucu.Deger("SELECT MAX(KASKOD) FROM KASAKART WHERE KASKOD LIKE 'KK%'").ToString, K.txtkaskod.Text)
            Dim Yeni = YeniKod()
            K.btnYeni.PerformClick()
            K.txtkaskod.Text = Yeni
            K.btnKaydet.PerformClick()
            K.btnYeni.PerformClick()
            ' With the box emptied by Yeni, the same button gives the code saved just before.
            Dugme(K.txtkaskod, 1)
            Assert.Equal(Yeni, K.txtkaskod.Text)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K7_VarOlanKodYazilincaKartAcilir()
        Using E As New Ekran
            Dim Kod = Kart()
            Dim K As New FrmKasaKarti
            K.yeni_kasakarti()
            K.Show()
            Ekran.Bekle()
            ' Moving focus from the code box to the name box makes the form look the typed code
            ' up. Bekle lets that run before the assertions.
            K.txtkaskod.Focus()
            K.txtkaskod.Text = Kod
            K.txtkasadi.Focus()
            Ekran.Bekle()
            ' The "card found, open it?" question is the only message. The card was loaded, so the
            ' answer given was taken as yes.
            Assert.Equal({"Kasa Kartı Bulundu Açmak İster Misiniz ..."}, E.Mesajlar)
            Assert.Equal("Eski Kart", K.txtdurum.Text)
            Assert.Equal("Kasa " & Kod, K.txtkasadi.Text)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>K8, K9, K10: the special-code, ledger-account and currency pickers fill their boxes; K9's second button opens the ledger card.</summary>
    <Fact>
    Public Sub K8_K9_K10_SeciciPencereler()
        Using E As New Ekran
            Dim Kod = Kart()
            ' Module 37 matches the card module in SIRKETLOG. Object 3 goes with the third
            ' special-code box, txtkasozkod3, that the picker fills.
            Sunucu.Deger("INSERT INTO OZELKOD (OZKMODUL,OZKNESNE,OZKKOD,OZKACIKLAMA) VALUES (37,3,'OZ" & Kod & "','Özel')")
            Dim K = Ac(Kod)
            ' Sec builds an action that types a search into any FrmListTemel picker and calls
            ' Secim to take the match. Pencere infers T from the action's type.
            Dim Sec = Function(Ara As String) New Action(Of ObredexForms.FrmListTemel)(Sub(f)
                                                                                         f.txtAra.Text = Ara
                                                                                         f.Secim()
                                                                                     End Sub)
            E.Pencereler.Add(Pencere(Sec("OZ" & Kod)))
            Dugme(K.txtkasozkod3, 0)
            Assert.Equal("OZ" & Kod, K.txtkasozkod3.Text)
            E.Pencereler.Add(Pencere(Sec("USD")))
            Dugme(K.txtkasdovkod, 0)
            Assert.Equal("USD", K.txtkasdovkod.Text)
            ' Searching the description "Efektif Satış" fills the box with its code "ES", not the
            ' text.
            E.Pencereler.Add(Pencere(Sec("Efektif Satış")))
            Dugme(K.txtkasdovtur, 0)
            Assert.Equal("ES", K.txtkasdovtur.Text)
            ' The ledger box is cleared so that the picker has to fill it again.
            K.txtkasmuhkodu.Text = ""
            E.Pencereler.Add(Pencere(Sec("100 " & Kod)))
            Dugme(K.txtkasmuhkodu, 0)
            Assert.Equal("100 " & Kod, K.txtkasmuhkodu.Text)

            Dim Hesap = ""
            ' With an account in the box, the second button opens that account's ledger card,
            ' whose name is the "Kasa KKnnn" Kart wrote.
            E.Pencereler.Add(Pencere(Of ObredexMuhasebeForms.FrmMuhasebeKarti)(Sub(f)
                                                                                   Hesap = f.txtMuhAdi.Text
                                                                                   f.Close()
                                                                               End Sub))
            Dugme(K.txtkasmuhkodu, 1)
            Assert.Equal("Kasa " & Kod, Hesap)
            K.txtkasmuhkodu.Text = ""
            ' With the box empty, the second button opens a blank ledger card. The handler saves a
            ' new account "101 KKnnn" there, and the SQL check below confirms it.
            E.Pencereler.Add(Pencere(Of ObredexMuhasebeForms.FrmMuhasebeKarti)(Sub(f)
                                                                                   f.txtMuhKod.Text = "101 " & Kod
                                                                                   f.txtMuhAdi.Text = "Yeni"
                                                                                   f.btnKaydet.PerformClick()
                                                                               End Sub))
            Dugme(K.txtkasmuhkodu, 1)
            Assert.Equal("Yeni", Convert.ToString(Sunucu.Deger("SELECT MUHADI1 FROM MUHHESAP WHERE MUHKOD='101 " & Kod & "'")))
            ' None of the pickers or the ledger save showed a message.
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>K11 movement list on the tab, K12 the voucher behind a movement, K14 export of the list.</summary>
    <Fact>
    Public Sub K11_K12_K14_HareketListesiFisiVeDisaAktarim()
        Using E As New Ekran
            Dim Kod = Kart()
            Dim RefNo = Fis(Kod, 42.5D)
            Dim K = Ac(Kod)
            ' Selecting the movement tab is what loads the grid. The one row is the Fis voucher
            ' with its amount and type code.
            K.XtraTabControl1.SelectedTabPage = K.tabHareket
            Assert.Equal(1, K.GridViewKasaHareket.DataRowCount)
            Assert.Equal(42.5D, CDec(K.GridViewKasaHareket.GetRowCellValue(0, "KASHARTUTAR")))
            Assert.Equal("TAHSIL", K.GridViewKasaHareket.GetRowCellValue(0, "KASFTKOD").ToString)

            Dim Acilan = ""
            E.Pencereler.Add(Pencere(Of FrmKasaFis)(Sub(f)
                                                        Acilan = f.txtkasfisrefno.Text & "|" & f.txtkasfiskod.Text
                                                        f.Close()
                                                    End Sub))
            ' btnHareketDuzenle opens the voucher behind the focused row, so row 0 is focused
            ' first. The handler reports that voucher's reference number and card code.
            K.GridViewKasaHareket.FocusedRowHandle = 0
            K.btnHareketDuzenle.PerformClick()
            Assert.Equal(RefNo & "|" & Kod, Acilan)

            ' The export form's handler types this path and exports. File.Exists then confirms the
            ' movement grid was written to disk.
            Dim Dosya = IO.Path.Combine(Sunucu.Veri, Kod & ".xlsx")
            E.Pencereler.Add(Pencere(Of ObredexForms.FrmExport)(Sub(f)
                                                                    f.txtDosya.Text = Dosya
                                                                    f.btnAktar.PerformClick()
                                                                End Sub))
            K.btnDisaVer.PerformClick()
            Assert.True(IO.File.Exists(Dosya))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K13_YeniHareket_SecilenTipteBuKasayaFisAcar()
        Using E As New Ekran
            Dim Kod = Kart()
            Dim K = Ac(Kod)
            E.Pencereler.Add(Pencere(Of FrmKasaFisTipList)(Sub(f)
                                                               ' Row handle 1 is the second voucher type. The
                                                               ' double click picks it and opens a voucher that is
                                                               ' not modal, found with Ekran.Acik after Bekle.
                                                               f.GridViewFisTip.FocusedRowHandle = 1
                                                               CiftTikla(f.GridControl1)
                                                           End Sub))
            K.btnYeniHareket.PerformClick()
            Ekran.Bekle()
            Dim Fis = Ekran.Acik(Of FrmKasaFis)()
            Assert.NotNull(Fis)
            Assert.Equal(Kod, Fis.txtkasfiskod.Text)
            Assert.Equal("Kasa " & Kod, Fis.txtkasfisad.Text)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>K15 print, K16 record info, K17 cash book of the card.</summary>
    <Fact>
    Public Sub K15_K16_K17_YazdirKayitBilgisiKasaDefteri()
        Using E As New Ekran
            Dim K As New FrmKasaKarti
            K.yeni_kasakarti()
            K.Show()
            Ekran.Bekle()
            Dim Kod = YeniKod()
            ' The card is saved through the form so that a creation log exists for "Kayıt
            ' Bilgisi". The voucher gives the cash book a row.
            Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('100 " & Kod & "','Kasa')")
            K.txtkaskod.Text = Kod
            K.txtkasmuhkodu.Text = "100 " & Kod
            K.btnKaydet.PerformClick()
            Fis(Kod, 20D)

            ' -1 tells "the design list never opened" apart from a list with zero rows.
            Dim Dizayn = -1
            E.Pencereler.Add(Pencere(Of ObredexForms.FrmListDizaynTip)(Sub(f)
                                                                           Dizayn = f.GridView1.DataRowCount
                                                                           f.Close()
                                                                       End Sub))
            K.btnYazdir.PerformClick()
            Assert.Equal(1, Dizayn)

            Dim Ekleyen = ""
            E.Pencereler.Add(Pencere(Of ObredexForms.FrmKayitBilgi)(Sub(f)
                                                                        Ekleyen = f.lblEkleyen.Text
                                                                        f.Close()
                                                                    End Sub))
            K.btnKayitBilgisi.PerformClick()
            ' StartsWith because the label carries more than the user code.
            Assert.StartsWith("ADMIN", Ekleyen)

            Dim Defter = ""
            E.Pencereler.Add(Pencere(Of FrmKasaDefteri)(Sub(f)
                                                            Defter = f.txtKasKod.Text & "|" & f.GridViewKasaDefter.DataRowCount
                                                            f.Close()
                                                        End Sub))
            K.btnKasaDefteri.PerformClick()
            Assert.StartsWith(Kod & "|", Defter)
            ' The cash book must show at least one row, the 20 voucher.
            Assert.NotEqual(Kod & "|0", Defter)
            ' Only the save's question and confirmation appear. Print, record info and cash book
            ' add no messages.
            Assert.Equal({"Kayıt Yapılsın Mı ?", "Kayıt Başarıyla Yapıldı ..."}, E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub K18_Kapat_KaydedilmemisDegisiklikteSorar()
        Using E As New Ekran
            Dim K = Ac(Kart())
            ' With an unsaved name change, "No" to the close question keeps the form open, and
            ' "Yes" then closes it.
            E.Cevap = Function(m) DialogResult.No
            K.txtkasadi.Text = "Değişti"
            K.btnKapat.PerformClick()
            Assert.True(K.Visible)
            E.Cevap = Function(m) DialogResult.Yes
            K.btnKapat.PerformClick()
            Assert.True(K.IsDisposed Or Not K.Visible)
            ' One question per close, two in all. K2 has no changes, so closing it asks nothing
            ' and the count stays 2.
            Assert.Equal(2, E.Mesajlar.Count)
            Dim K2 = Ac(Kart())
            K2.btnKapat.PerformClick()
            Assert.Equal(2, E.Mesajlar.Count)
            Ekran.Kapat()
        End Using
    End Sub

    ' ---- FrmListKasaKart ----

    <Fact>
    Public Sub C1_ListeAramayaGoreSuzer()
        Using E As New Ekran
            Dim K As New FrmKasaKarti
            K.yeni_kasakarti()
            K.Show()
            Ekran.Bekle()
            Dim Kod = YeniKod()
            ' The card is saved through the form so the list's EKLEYEN column has a creator to
            ' show.
            K.txtkaskod.Text = Kod
            K.txtkasyetkili.Text = "Zeynep" & Kod
            K.btnKaydet.PerformClick()
            Dim L = Liste()
            Assert.True(L.GridViewKasaKartListesi.DataRowCount >= 1)
            ' Lowercase "zeynep" with * before the code still matches "Zeynep" plus the code in
            ' the contact column, narrowing the list to this one card.
            L.txtarama.Text = "zeynep*" & Kod
            Ekran.Bekle()
            Assert.Equal(1, L.GridViewKasaKartListesi.DataRowCount)
            Assert.Equal(Kod, L.GridViewKasaKartListesi.GetRowCellValue(0, "KASKOD").ToString)
            Assert.Equal("ADMIN", L.GridViewKasaKartListesi.GetRowCellValue(0, "EKLEYEN").ToString)
            ' The search box's first button empties the search and widens the list again.
            Dugme(L.txtarama, 0)
            Assert.Equal("", L.txtarama.Text)
            Assert.True(L.GridViewKasaKartListesi.DataRowCount > 1)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>
    ''' FieldInfo for the list form's private "Baglan" connection, looked up once and shared by the
    ''' two tests below.
    ''' </summary>
    Private Shared ReadOnly ListeBaglan As FieldInfo = GetType(FrmListKasaKart).GetField("Baglan", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>Mended: every list query left the form's connection open for as long as the form lived.</summary>
    <Fact>
    Public Sub C1_ListeSorgudanSonraBaglantiKapanir()
        Using E As New Ekran
            Dim L = Liste()
            L.txtarama.Text = Kart()
            Ekran.Bekle()
            Assert.Equal(1, L.GridViewKasaKartListesi.DataRowCount)
            ' After the search has filled the grid, the connection the form keeps must be closed
            ' again.
            Assert.Equal(ConnectionState.Closed, CType(ListeBaglan.GetValue(L), SqlClient.SqlConnection).State)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>Mended: a list query that failed (here the server can't be reached) was dropped with no message.</summary>
    <Fact>
    Public Sub C1_ListeSorgusuHataVerinceBildirir()
        Using E As New Ekran
            Dim L = Liste()
            ' Swaps in a connection to port 1 with a two-second timeout, so the next query fails
            ' quickly. Exactly one message must report it.
            ListeBaglan.SetValue(L, New SqlClient.SqlConnection("Data Source=127.0.0.1,1;User ID=sa;Password=sa;Connect Timeout=2"))
            L.BarButtonItem7.PerformClick()
            Assert.Single(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>C2 in dialog mode, as the card's "Liste" opens it: the picked card is loaded into the form.</summary>
    <Fact>
    Public Sub C2_SeciciKipteSecilenKartAcilir()
        Using E As New Ekran
            Dim Kod = Kart()
            Fis(Kod, 5D)
            Dim K As New FrmKasaKarti
            K.yeni_kasakarti()
            K.Show()
            Ekran.Bekle()
            ' -1 tells "handler never ran" apart from a real balance. 5 is the Fis amount as the
            ' list's Result reports it.
            Dim Bakiye As Decimal = -1
            E.Pencereler.Add(Pencere(Of FrmListKasaKart)(Sub(f)
                                                             f.txtarama.Text = Kod
                                                             f.GridViewKasaKartListesi.FocusedRowHandle = 0
                                                             ' The double click on the focused row ends the
                                                             ' dialog with that card as Result. Back in the card
                                                             ' form it loads as an existing card without any
                                                             ' message.
                                                             CiftTikla(f.GridControl1)
                                                             Bakiye = f.Result(0).KasBakiye
                                                         End Sub))
            K.btnListe.PerformClick()
            Assert.Equal(5D, Bakiye)
            Assert.Equal("Eski Kart", K.txtdurum.Text)
            Assert.Equal(Kod, K.txtkaskod.Text)
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub C4_ListeDisaAktarilir()
        Using E As New Ekran
            Dim Kod = Kart()
            Dim L = Liste()
            ' The list is filtered to one card before BarButtonItem4 exports it through the export
            ' form into the file checked below.
            L.txtarama.Text = Kod
            Ekran.Bekle()
            Dim Dosya = IO.Path.Combine(Sunucu.Veri, "liste" & Kod & ".xlsx")
            E.Pencereler.Add(Pencere(Of ObredexForms.FrmExport)(Sub(f)
                                                                    f.txtDosya.Text = Dosya
                                                                    f.btnAktar.PerformClick()
                                                                End Sub))
            L.BarButtonItem4.PerformClick()
            Assert.True(IO.File.Exists(Dosya))
            Ekran.Kapat()
        End Using
    End Sub

End Class
