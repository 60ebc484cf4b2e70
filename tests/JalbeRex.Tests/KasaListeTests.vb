Imports System.Data.SqlClient
Imports System.Reflection
Imports JalbeRex.rObredex.Data.Eta.Manage
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup

''' <summary>The voucher list, the cash book, the voucher type picker and the start's entries, reached from the main window.</summary>
<Collection("Veritabani")>
Public Class KasaListeTests

    ''' <summary>
    ''' Fixture shared by every test in the "Veritabani" collection; it supplies the connection
    ''' string, the scalar query helper Deger and the data folder Veri.
    ''' </summary>
    Private ReadOnly Sunucu As SqlSunucu

    Public Sub New(sunucu As SqlSunucu)
        ' Sets the thread to Turkish rules, so the forms and the test's own CDec and ToString
        ' calls format and parse dates and numbers the same way on every machine.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Me.Sunucu = sunucu
    End Sub

    ''' <summary>
    ''' Opens its own connection and transaction, builds ManageKasa on a command bound to both, and
    ''' commits only after the job returns. An exception skips Commit and the uncommitted work is
    ''' dropped with the connection.
    ''' </summary>
    Private Function Calistir(Of T)(Isle As Func(Of ManageKasa, T)) As T
        Using Baglan As New SqlConnection(Sunucu.BaglantiCumlesi)
            Baglan.Open()
            Dim Tran = Baglan.BeginTransaction
            Dim Sonuc = Isle(New ManageKasa(New SqlCommand With {.Connection = Baglan, .Transaction = Tran}, MasterName, KulKod))
            Tran.Commit()
            Return Sonuc
        End Using
    End Function

    ''' <summary>A cash card on a leaf ledger account, saved through ManageKasa.</summary>
    Private Function Kart() As String
        ' "LS" plus eight upper-case hex characters gives each test its own box code. Other tests
        ' in the same database then never match this test's filters or row lookups.
        Dim Kod = "LS" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
        ' The ledger account is written before the card. A voucher on a card whose account is
        ' blank comes back as Nothing (see ManageKasaTests), so the vouchers saved below need a
        ' real account.
        Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('100 " & Kod & "','Kasa " & Kod & "')")
        ' The lambda returns a dummy 0 only because Calistir needs a result type.
        Calistir(Function(m)
                     m.InsertKasa(New List(Of KASAKART) From {New KASAKART With {.KASKOD = Kod, .KASADI = "Kasa " & Kod, .KASMUHKODU = "100 " & Kod, .KASCALFLAG = 1}})
                     Return 0
                 End Function)
        Return Kod
    End Function

    Private Function Satir(GcFlag As Integer, Tutar As Decimal, Optional DovTutar As Decimal = 0, Optional Tarih As Date = Nothing) As KASAHAR
        ' Tarih = Nothing compares against Date's default value, so leaving the argument out gives
        ' Today. KASHARISTIPNO copies GcFlag. The currency code is "USD" only when a foreign
        ' amount is given; for example, Satir(1, 500D, 50D) gives a 500 TL debit line carrying 50
        ' USD.
        Return New KASAHAR With {.KASHARTAR = If(Tarih = Nothing, Today, Tarih), .KASHARGCFLAG = GcFlag, .KASHARTUTAR = Tutar, .KASHARISTIPNO = GcFlag,
                                 .KASHARDOVTUTAR = DovTutar, .KASHARDOVKOD = If(DovTutar = 0, "", "USD"), .KASHARMUHKOD = "600 LS", .KASHARACIKLAMA = "Satır " & Tutar}
    End Function

    ''' <summary>Saves one voucher through ManageKasa.InsertKasaFis in a transaction, as FrmKasaFis.Kaydet.vb does.</summary>
    Private Function Kaydet(KasKod As String, Tarih As Date, ParamArray Satirlar() As KASAHAR) As ManageKasa.IResult
        ' Every line's date is overwritten with the voucher date. Lines built with Satir's default
        ' of Today would otherwise land on the wrong day of a back-dated voucher, and the cash
        ' book test depends on the day each line falls on.
        For Each s In Satirlar
            s.KASHARTAR = Tarih
        Next
        ' The voucher type follows the first line only: GcFlag 1 gives type 1, anything else gives
        ' type 2. In the list test, Satir(2, 40D) gives type 2, which the list shows as "TEDIYE".
        Dim f As New KASAFIS With {.KASFISTAR = Tarih, .KASFISTIPI = If(Satirlar(0).KASHARGCFLAG = 1, 1, 2), .KASFISKASKOD = KasKod, .KASFISKASADI = "Kasa " & KasKod,
                                   .KASFISKAYNAK = 38, .KASFISACIKLAMA1 = "Test", .KASAHARLIST = Satirlar.ToList}
        ' InsertKasaFis returns one result per voucher in the list passed in; only one voucher is
        ' passed, so index 0 is its result.
        Return Calistir(Function(m) m.InsertKasaFis(New List(Of KASAFIS) From {f}))(0)
    End Function

    ''' <summary>Raises a control's protected On* event method, as a user's double-click or key press would.</summary>
    Private Shared Sub Olay(c As Control, Ad As String, e As EventArgs)
        ' The method is looked up on Control, so only On* methods declared there can be named.
        ' Invoke still dispatches virtually, so the grid's own override handles the event.
        GetType(Control).GetMethod(Ad, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        Ekran.Bekle(100)
    End Sub

    ''' <summary>
    ''' A new main window is created and shown on each call; tests reach every screen through its
    ''' buttons.
    ''' </summary>
    Private Shared Function AnaMenu() As FrmAnaMenu
        Dim Ana As New FrmAnaMenu
        Ana.Show()
        Ekran.Bekle()
        Return Ana
    End Function

    Private Shared Function Liste() As FrmListKasaFis
        ' The list is opened the way a user opens it, and the opened form is then fetched by its
        ' type.
        AnaMenu().btnKasaFisleri.PerformClick()
        Ekran.Bekle()
        Return Ekran.Acik(Of FrmListKasaFis)()
    End Function

    ''' <summary>Focuses the list row of the given voucher reference.</summary>
    Private Shared Sub Odakla(L As FrmListKasaFis, RefNo As Integer)
        ' Linear scan over the view's visible rows, so a filtered-out voucher counts as missing.
        ' Focusing the row is what makes the lines grid show that voucher.
        For i = 0 To L.GridViewFisListesi.RowCount - 1
            If CInt(L.GridViewFisListesi.GetRowCellValue(i, "KASFISREFNO")) = RefNo Then L.GridViewFisListesi.FocusedRowHandle = i : Ekran.Bekle(50) : Return
        Next
        ' Throwing with the reference number makes a missing voucher fail the test with its
        ' number, instead of leaving a different row focused.
        Throw New Exception("Fiş listede yok: " & RefNo)
    End Sub

    Private Shared Function Satirlar(g As DevExpress.XtraGrid.Views.Grid.GridView) As List(Of DataRow)
        ' Row handles 0 to RowCount-1 follow the view's current sort and filter, so the returned
        ' order is the order on screen.
        Return Enumerable.Range(0, g.RowCount).Select(Function(i) g.GetDataRow(i)).ToList
    End Function

    <Fact>
    Public Sub Liste_FisleriEkleyenIleListelerOdaktakiFisinKalemleriniGosterir()
        Dim Kod = Kart()
        ' R1 is dated yesterday and has two lines; R2 is dated today and has one, so the expected
        ' order and line counts below can tell the two apart.
        Dim R1 = Kaydet(Kod, Today.AddDays(-1), Satir(1, 100D), Satir(1, 25D))
        Dim R2 = Kaydet(Kod, Today, Satir(2, 40D))
        Try
            Dim L = Liste()
            Dim Sat = Satirlar(L.GridViewFisListesi).Where(Function(x) x("KASFISKASKOD").ToString = Kod).ToList
            ' The list shows newest first, so R2 (today) comes before R1 (yesterday).
            Assert.Equal({R2.RefNo, R1.RefNo}, Sat.Select(Function(x) CInt(x("KASFISREFNO"))))
            ' The stored value is the user code; the lookup editor secKullanici turns it into the
            ' display name.
            Assert.Equal("ADMIN", Sat(0)("EKLEYEN").ToString)
            Assert.Equal("Yönetici", L.secKullanici.GetDisplayText(Sat(0)("EKLEYEN")))
            Assert.Equal("TEDIYE", Sat(0)("KASFTKOD").ToString)
            Odakla(L, R1.RefNo)
            Dim Kalem = Satirlar(L.GridViewKalemListesi)
            ' The lines grid shows only the focused voucher's lines, in saved order: 100, then 25.
            Assert.Equal({100D, 25D}, Kalem.Select(Function(x) CDec(x("KASHARTUTAR"))))
            Assert.True(Kalem.All(Function(x) CInt(x("KASHARREFNO")) = R1.RefNo))

            ' The auto-filter row: the box code leaves this box's vouchers and the preview follows the focus; no match clears the preview.
            Dim Filtre = L.GridControl1.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of TextBox)).
                First(Function(t) CType(t.Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName = "KASFISKASKOD")
            ' The filter editor was found by the column its Tag holds. Typing the box code leaves
            ' only this test's two vouchers.
            Filtre.Text = Kod
            Ekran.Bekle(50)
            Assert.Equal(2, L.GridViewFisListesi.RowCount)
            ' Row 0 is now R2, the newer voucher, so its single 40 line must replace R1's lines in
            ' the preview.
            L.GridViewFisListesi.FocusedRowHandle = 0
            Ekran.Bekle(50)
            Assert.Equal({40D}, Satirlar(L.GridViewKalemListesi).Select(Function(x) CDec(x("KASHARTUTAR"))))
            ' No voucher matches, and the lines grid empties along with the list instead of
            ' keeping the last preview.
            Filtre.Text = Kod & "YOK"
            Ekran.Bekle(50)
            Assert.Equal(0, L.GridViewFisListesi.RowCount)
            Assert.Equal(0, L.GridViewKalemListesi.RowCount)
        Finally
            ' Runs from Finally, so it also runs after a failed assertion.
            Ekran.Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub Liste_CiftTiklamaFisiAcarSeciciModdaSeciliFisiDondurur()
        Dim Kod = Kart()
        Dim R = Kaydet(Kod, Today, Satir(1, 70D))
        Try
            Dim L = Liste()
            Odakla(L, R.RefNo)
            ' A double-click opens the voucher form for the focused row; its reference and box
            ' code prove the right voucher was loaded.
            Olay(L.GridControl1, "OnDoubleClick", EventArgs.Empty)
            Dim F = Ekran.Acik(Of FrmKasaFis)()
            Assert.Equal(R.RefNo.ToString, F.txtkasfisrefno.Text)
            Assert.Equal(Kod, F.txtkasfiskod.Text)
            ' The first form is disposed so the Acik lookup below finds the one opened by Düzenle.
            F.Dispose()
            L.btnDuzenle.PerformClick()
            Ekran.Bekle()
            Assert.Equal(R.RefNo.ToString, Ekran.Acik(Of FrmKasaFis)().txtkasfisrefno.Text)

            ' As FrmKasaFis's "Liste" opens it: a picker without the menu bar; Enter returns the focused voucher.
            Dim P As New FrmListKasaFis(True)
            Using E As New Ekran(Function(w)
                                     If w IsNot P Then Return False
                                     Assert.False(P.Bar2.Visible)
                                     Odakla(P, R.RefNo)
                                     ' Enter on the grid closes the picker with OK and fills
                                     ' Result from the focused row.
                                     Olay(P.GridControl1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                     Return True
                                 End Function)
                Assert.Equal(DialogResult.OK, P.ShowDialog())
            End Using
            Assert.Equal(R.RefNo, P.Result(0).FisRefNo)
            Assert.Equal(Kod, P.Result(0).KasaKod)
            Assert.Equal(R.EvrakNo, P.Result(0).EvrakNo1)
            ' The voucher's single GcFlag 1 line of 70 is reported as the debit total.
            Assert.Equal(70D, P.Result(0).BorcToplam)
            Assert.Equal(Today, P.Result(0).Tarih)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    ''' <summary>Another module opens the list of the cash vouchers it wrote under its own top reference.</summary>
    <Fact>
    Public Sub Liste_UstReferansIleSadeceOReferansinFisleriniGosterir()
        Dim Kod = Kart()
        ' A random top reference in 100000 to 899999 keeps this voucher apart from vouchers saved
        ' by other tests.
        Dim Top = New Random().Next(100000, 900000)
        ' Written straight through ManageKasa with KASFISKAYNAK 3 and a top reference; the card
        ' name is left unset.
        Dim f As New KASAFIS With {.KASFISTAR = Today, .KASFISTIPI = 1, .KASFISKASKOD = Kod, .KASFISKAYNAK = 3, .KASFISTOPREFNO = Top, .KASAHARLIST = {Satir(1, 5D)}.ToList}
        Dim R = Calistir(Function(m) m.InsertKasaFis(New List(Of KASAFIS) From {f}))(0)
        ' A second voucher on the same box, with no top reference, must not show in the restricted
        ' list.
        Kaydet(Kod, Today, Satir(1, 6D))
        Try
            ' This constructor restricts the list to the given top reference and hides the menu
            ' bar.
            Dim L As New FrmListKasaFis(Top, False)
            L.Show()
            Ekran.Bekle()
            Assert.False(L.Bar2.Visible)
            Assert.Equal({R.RefNo}, Satirlar(L.GridViewFisListesi).Select(Function(x) CInt(x("KASFISREFNO"))))
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    ''' <summary>Yeni: "Yeni Kasa Fişi" and "Seçili Kasaya Yeni Fiş" go through the type picker; "Yeni Kasa Kartı" opens a blank card.</summary>
    <Fact>
    Public Sub Liste_YeniFisTipSeciciIleSeciliKasayaYeniFisVeYeniKart()
        Dim Kod = Kart()
        Dim R = Kaydet(Kod, Today, Satir(1, 9D))
        Try
            Dim L = Liste()
            ' Builds a responder for the type picker. It checks the three codes and their order,
            ' focuses the requested code and double-clicks, which picks that type.
            Dim Tip = Function(KasFtKod As String) New Func(Of Form, Boolean)(
                Function(w)
                    Dim T = TryCast(w, FrmKasaFisTipList)
                    If T Is Nothing Then Return False
                    Dim Kodlar = Satirlar(T.GridViewFisTip).Select(Function(x) x("KASFTKOD").ToString).ToList
                    Assert.Equal({"TAHSIL", "TEDIYE", "VIRMAN"}, Kodlar)
                    T.GridViewFisTip.FocusedRowHandle = Kodlar.IndexOf(KasFtKod)
                    Olay(T.GridControl1, "OnDoubleClick", EventArgs.Empty)
                    Return True
                End Function)
            ' The new voucher is saved the way the program does: box, one line, Kaydet; Yenile then lists it.
            Dim Baslik = "", Mesaj = ""
            ' Two responders, in order: the type picker first, then the voucher form it opens.
            Using E As New Ekran(Tip("TEDIYE"), Function(w)
                                                    Dim V = TryCast(w, FrmKasaFis)
                                                    If V Is Nothing Then Return False
                                                    Baslik = V.Text
                                                    ' Saved after the responder returns, so its message boxes are answered too.
                                                    V.BeginInvoke(Sub()
                                                                      ' Runs through BeginInvoke once the responder has
                                                                      ' returned, so the message boxes raised by the save
                                                                      ' reach Ekran too.
                                                                      V.txtkasfiskod.Text = Kod
                                                                      V.GridViewKasaFisHar.FocusedRowHandle = 0
                                                                      ' Row 0 is given line type 2, the box's own account
                                                                      ' and a 15 credit. It is saved as a type 2 voucher
                                                                      ' with credit total 15, the "2/0/15" entry below.
                                                                      V.GridViewKasaFisHar.SetRowCellValue(0, "KASHARISTIPNO", 2)
                                                                      V.GridViewKasaFisHar.SetRowCellValue(0, "KASHARMUHKOD", "100 " & Kod)
                                                                      V.GridViewKasaFisHar.SetRowCellValue(0, "KASHARALACAK", 15D)
                                                                      V.btnKaydet.PerformClick()
                                                                      ' The messages are read before Close, while they
                                                                      ' still hold the save's confirmation.
                                                                      Mesaj = String.Join(";", E.Mesajlar)
                                                                      V.Close()
                                                                  End Sub)
                                                    Return True
                                                End Function)
                L.btnYeniKasaFisi.PerformClick()
                Ekran.Bekle(300)
            End Using
            Assert.Equal("Kasa Fiş (TEDIYE)", Baslik)
            Assert.Contains("Kayıt Başarıyla", Mesaj)
            ' Yenile reloads from the database. Without it the list would not contain the voucher
            ' just saved from the form.
            L.btnYenile.PerformClick()
            ' Each voucher becomes "type/debit/credit", sorted, so the check does not depend on
            ' list order: R is "1/9/0" and the new voucher is "2/0/15".
            Assert.Equal({"1/9/0", "2/0/15"}, Satirlar(L.GridViewFisListesi).Where(Function(x) x("KASFISKASKOD").ToString = Kod).
                         Select(Function(x) x("KASFISTIPI") & "/" & CDec(x("KASFISBORCTOP")).ToString("0.##") & "/" & CDec(x("KASFISALACAKTOP")).ToString("0.##")).OrderBy(Function(t) t))

            Odakla(L, R.RefNo)
            ' No responder handles FrmKasaFis here, so the new voucher form stays open for the
            ' checks below. It must carry the focused voucher's box code and name.
            Using E As New Ekran(Tip("VIRMAN"))
                L.btnSeciliKasayaYeniFis.PerformClick()
                Ekran.Bekle(300)
            End Using
            Dim F = Ekran.Acik(Of FrmKasaFis)()
            Assert.Equal("Kasa Fiş (VIRMAN)", F.Text)
            Assert.Equal(Kod, F.txtkasfiskod.Text)
            Assert.Equal("Kasa " & Kod, F.txtkasfisad.Text)

            Dim KartAcik = False
            Using E As New Ekran(Function(w)
                                     If TypeOf w IsNot FrmKasaKarti Then Return False
                                     ' A new card form must start with an empty code. It is closed
                                     ' inside the responder so the test can go on.
                                     KartAcik = CType(w, FrmKasaKarti).txtkaskod.Text = ""
                                     w.Close()
                                     Return True
                                 End Function)
                L.btnYeniKasaKarti.PerformClick()
                Ekran.Bekle(300)
            End Using
            Assert.True(KartAcik)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    ''' <summary>Yazdır hands the focused voucher to the print designs; both Dışa Ver items export their grid; Kapat and Esc close.</summary>
    <Fact>
    Public Sub Liste_YazdirDisaVerKapat()
        Dim Kod = Kart()
        Dim R = Kaydet(Kod, Today, Satir(1, 11D), Satir(2, 3D))
        ' Export files go to a folder under the fixture's data directory, which is created first.
        Dim Klasor = IO.Path.Combine(Sunucu.Veri, "lsexp")
        IO.Directory.CreateDirectory(Klasor)
        Try
            Dim L = Liste()
            Odakla(L, R.RefNo)
            Dim Dizayn = ""
            Using E As New Ekran(Function(w)
                                     If TypeOf w IsNot ObredexForms.FrmListDizaynTip Then Return False
                                     ' Reads the first design name and the form's private field
                                     ' Kod by reflection, then closes the form. The expected "Kasa
                                     ' Fişi/" plus the reference shows Yazdır passed the focused
                                     ' voucher.
                                     Dizayn = CType(w, ObredexForms.FrmListDizaynTip).GridView1.GetRowCellValue(0, "DZYADI") & "/" & w.GetType.GetField("Kod", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w)
                                     w.Close()
                                     Return True
                                 End Function)
                L.btnKasFisYazdir.PerformClick()
                Ekran.Bekle(300)
            End Using
            Assert.Equal("Kasa Fişi/" & R.RefNo, Dizayn)

            Dim Aktarilan As New List(Of String)
            ' Builds an export responder. It records the dialog title and the name of the grid
            ' view it was given, then exports to the named file using the same format index each
            ' time.
            Dim Disa = Function(Dosya As String) New Func(Of Form, Boolean)(
                Function(w)
                    Dim X = TryCast(w, ObredexForms.FrmExport)
                    If X Is Nothing Then Return False
                    Dim V = CType(w.GetType.GetField("View", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w), DevExpress.XtraGrid.Views.Grid.GridView)
                    Aktarilan.Add(X.Text & "/" & V.Name)
                    X.cmbBicim.SelectedIndex = 2
                    X.txtDosya.Text = IO.Path.Combine(Klasor, Dosya)
                    X.btnAktar.PerformClick()
                    Return True
                End Function)
            ' The first responder answers the voucher list export and the second answers the lines
            ' export, matching the order of the two clicks.
            Using E As New Ekran(Disa("fis.pdf"), Disa("kalem.pdf"))
                L.btnFisListesiDisaVer.PerformClick()
                Ekran.Bekle(300)
                L.BarButtonItem1.PerformClick()
                Ekran.Bekle(300)
            End Using
            Assert.Equal({"Dışa Aktar - Kasa Fiş Listesi/GridViewFisListesi", "Dışa Aktar - Kasa Fiş Kalem Listesi/GridViewKalemListesi"}, Aktarilan)
            ' FileInfo.Length throws on a missing file, so a skipped export fails here rather than
            ' returning False. More than 1000 bytes shows real content was written.
            Assert.True(New IO.FileInfo(IO.Path.Combine(Klasor, "fis.pdf")).Length > 1000 And New IO.FileInfo(IO.Path.Combine(Klasor, "kalem.pdf")).Length > 1000)

            L.btnKapat.PerformClick()
            Ekran.Bekle()
            Assert.True(L.IsDisposed)
            L = Liste()
            ' After Kapat disposed the first list, a fresh list is opened so Escape can be checked
            ' on its own.
            Olay(L.GridControl1, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            Assert.True(L.IsDisposed)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub Liste_ListeYetkisiYoksaBosKalir()
        Dim Kod = Kart()
        Kaydet(Kod, Today, Satir(1, 1D))
        ' KulInfo is process-wide, so the old permission code is saved here and restored in
        ' Finally. Other tests would otherwise run without rights.
        Dim Eski = KulInfo.KULYETKIKOD
        Try
            KulInfo.KULYETKIKOD = "LSYETKISIZ"
            ' An Ekran with no responders still collects message box texts in Mesajlar.
            Using E As New Ekran
                Dim L = Liste()
                Assert.Equal(0, L.GridViewFisListesi.RowCount)
                ' With no list right the grid stays empty, and the warning names the "(Listele)"
                ' right.
                Assert.Contains(E.Mesajlar, Function(m) m.Contains("(Listele)"))
            End Using
        Finally
            KulInfo.KULYETKIKOD = Eski
            Ekran.Kapat()
        End Try
    End Sub

    Private Shared Function Defter() As FrmKasaDefteri
        AnaMenu().btnKasaDefteri.PerformClick()
        Ekran.Bekle()
        Return Ekran.Acik(Of FrmKasaDefteri)()
    End Function

    ''' <summary>The book's rows as "date|debit|credit|balance|FX balance".</summary>
    Private Shared Function DefterSatirlari(D As FrmKasaDefteri) As String()
        ' Amounts go through "0.##", so a whole 500.00 compares as "500". KASHARTAR keeps the
        ' grid's own text, which also carries the labels "Nakli Yekun" and "Devreden".
        Return Satirlar(D.GridViewKasaDefter).Select(Function(x) String.Join("|", x("KASHARTAR"), CDec(x("BORC")).ToString("0.##"), CDec(x("ALACAK")).ToString("0.##"),
                                                                            CDec(x("BAKIYE")).ToString("0.##"), CDec(x("DOVBAKIYE")).ToString("0.##"))).ToArray
    End Function

    ''' <summary>Brought forward = the days before, the day's lines with running TL and FX balances, carried forward = up to the day; other boxes and later days stay out.</summary>
    <Fact>
    Public Sub Defter_NakliYekunGununSatirlariYuruyenBakiyeVeDevreden()
        ' Baska is a second box, so its lines can prove the book is limited to the chosen box.
        Dim Kod = Kart(), Baska = Kart()
        Dim G1 = Today.AddDays(-3), G2 = Today.AddDays(-2), G3 = Today.AddDays(-1)
        ' G1 has a 500 debit and a 200 credit, which is the brought-forward balance of 300 TL and
        ' 30 USD on G2.
        Kaydet(Kod, G1, Satir(1, 500D, 50D))
        Kaydet(Kod, G1, Satir(2, 200D, 20D))
        ' A single G2 voucher holds one debit line and one credit line, so the book lists lines,
        ' not vouchers.
        Kaydet(Kod, G2, Satir(1, 100D, 10D), Satir(2, 50D, 5D))
        Kaydet(Kod, G2, Satir(2, 30D, 3D))
        ' A 1000 debit on G3 falls after the listed day and must stay out of G2's carried-forward
        ' sum.
        Kaydet(Kod, G3, Satir(1, 1000D, 100D))
        Kaydet(Baska, G2, Satir(1, 7D, 7D))
        Try
            Dim D = Defter()
            D.txtKasKod.Text = Kod
            ' Enter in the code box looks up the card and fills the name field.
            Olay(D.txtKasKod, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Kasa " & Kod, D.txtKasAdı.Text)
            D.txtTarih.EditValue = G2
            D.btnListele.PerformClick()
            Dim Gun = G2.ToString("dd.MM.yyyy")
            ' On G2, 300 + 100 = 400, then 400 - 50 = 350, then 350 - 30 = 320 (FX 30, 40, 35,
            ' 32). Carried forward covers G1 and G2: debit 500 + 100 = 600, credit 200 + 50 + 30 =
            ' 280.
            Assert.Equal({"Nakli Yekun|500|200|300|30", Gun & "|100|0|400|40", Gun & "|0|50|350|35", Gun & "|0|30|320|32", "Devreden|600|280|320|32"}, DefterSatirlari(D))
            Assert.True(D.btnDisaVer.Enabled And D.btnYazdir.Enabled)

            ' A day with no movement: only the two sums, export and print off.
            D.txtTarih.EditValue = Today
            D.btnListele.PerformClick()
            ' Today has no lines. Both sums then cover G1 to G3: debit 1600, credit 280, balance
            ' 1320, FX 50 - 20 + 10 - 5 - 3 + 100 = 132.
            Assert.Equal({"Nakli Yekun|1600|280|1320|132", "Devreden|1600|280|1320|132"}, DefterSatirlari(D))
            ' Or evaluates both sides, so the check fails if either button is still on.
            Assert.False(D.btnDisaVer.Enabled Or D.btnYazdir.Enabled)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    ''' <summary>The box button picks a card; Dışa Ver exports, Yazdır says it is not defined, Temizle clears, Listele needs a box, Kapat closes.</summary>
    <Fact>
    Public Sub Defter_KasaSeciciDisaVerYazdirTemizleKapat()
        Dim Kod = Kart()
        Kaydet(Kod, Today, Satir(1, 12D))
        Dim Dosya = IO.Path.Combine(Sunucu.Veri, "defter.pdf")
        Try
            Dim D = Defter()
            Using E As New Ekran(Function(w)
                                     Dim K = TryCast(w, FrmListKasaKart)
                                     If K Is Nothing Then Return False
                                     For i = 0 To K.GridViewKasaKartListesi.RowCount - 1
                                         ' The loop does not stop at a match; the code is unique
                                         ' to this test, so only one row matches.
                                         If K.GridViewKasaKartListesi.GetRowCellValue(i, "KASKOD").ToString = Kod Then K.GridViewKasaKartListesi.FocusedRowHandle = i
                                     Next
                                     Olay(K.GridControl1, "OnDoubleClick", EventArgs.Empty)
                                     Return True
                                 End Function)
                ' The picker button is taken as the first Button inside the code editor.
                D.txtKasKod.Controls.OfType(Of Button).First.PerformClick()
                Ekran.Bekle(300)
            End Using
            Assert.Equal(Kod, D.txtKasKod.Text)
            Assert.Equal("Kasa " & Kod, D.txtKasAdı.Text)
            D.txtTarih.EditValue = Today
            D.btnListele.PerformClick()
            ' Three rows: brought forward, today's single 12 line, and carried forward.
            Assert.Equal(3, D.GridViewKasaDefter.RowCount)

            Using E As New Ekran(Function(w)
                                     Dim X = TryCast(w, ObredexForms.FrmExport)
                                     If X Is Nothing Then Return False
                                     X.cmbBicim.SelectedIndex = 2
                                     X.txtDosya.Text = Dosya
                                     X.btnAktar.PerformClick()
                                     Return True
                                 End Function)
                D.btnDisaVer.PerformClick()
                Ekran.Bekle(300)
                D.btnYazdir.PerformClick()
                Ekran.Bekle(200)
                Assert.True(New IO.FileInfo(Dosya).Length > 1000)
                ' Exactly one message: the export raises none, and Yazdır only reports that
                ' printing is not defined.
                Assert.Equal({"Konusu Tanımlanmadı Tanımlanacak!!!"}, E.Mesajlar)

                D.btnTemizle.PerformClick()
                ' Code and name are joined so a single check covers both being empty.
                Assert.Equal("", D.txtKasKod.Text & D.txtKasAdı.Text)
                Assert.Equal(Today, CDate(D.txtTarih.EditValue).Date)
                Assert.Equal(0, D.GridViewKasaDefter.RowCount)
                D.btnListele.PerformClick()
                Ekran.Bekle(200)
                ' With no box chosen, Listele only warns; the message is the last one collected.
                Assert.Equal("Lütfen Kasa Seçiniz ...", E.Mesajlar.Last)
            End Using
            D.btnKapat.PerformClick()
            Ekran.Bekle()
            Assert.True(D.IsDisposed)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub AnaMenu_UcGirisKartListesiFisListesiVeDefteriAcar()
        Try
            ' All three clicks run before a single wait, so no entry may block the next one. The
            ' checks show the card list visible, the voucher list with its menu bar, and the book
            ' not modal.
            Dim Ana = AnaMenu()
            Ana.btnKasaKartlari.PerformClick()
            Ana.btnKasaFisleri.PerformClick()
            Ana.btnKasaDefteri.PerformClick()
            Ekran.Bekle()
            Assert.True(Ekran.Acik(Of FrmListKasaKart)().Visible)
            Assert.True(Ekran.Acik(Of FrmListKasaFis)().Bar2.Visible)
            Assert.False(Ekran.Acik(Of FrmKasaDefteri)().Modal)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

    ''' <summary>The user's grid layout is saved when the form closes and restored when it opens again.</summary>
    <Fact>
    Public Sub Defter_IzgaraDuzeniKapanistaSaklanirAcilistaGelir()
        Try
            Dim D As New FrmKasaDefteri
            D.Show()
            Ekran.Bekle()
            ' The column object is kept so its FieldName can find the same column after reopening,
            ' even if the order changes.
            Dim Kolon = D.GridViewKasaDefter.Columns(1)
            Kolon.Width = 173
            D.GridViewKasaDefter.Columns(2).Visible = False
            D.Close()
            ' A new instance, so the width and visibility can only come from the layout saved when
            ' the previous form closed.
            D = New FrmKasaDefteri
            D.Show()
            Ekran.Bekle()
            Assert.Equal(173, D.GridViewKasaDefter.Columns(Kolon.FieldName).Width)
            Assert.False(D.GridViewKasaDefter.Columns(2).Visible)
        Finally
            Ekran.Kapat()
        End Try
    End Sub

End Class
