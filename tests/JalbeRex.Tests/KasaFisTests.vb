Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid

''' <summary>The cash voucher form's jobs, run as the program joins them, on the SQL Server stand-in.</summary>
<Collection("Veritabani")>
Public Class KasaFisTests

    ''' <summary>
    ''' Collection fixture shared by every test in "Veritabani". All raw SQL here goes through its
    ''' Deger, whose single result value Sayi and the asserts read. Tests therefore see each other's
    ''' rows, which is why every code comes from Yeni.
    ''' </summary>
    Private ReadOnly Sunucu As SqlSunucu
    ''' <summary>
    ''' Shared rather than per instance because xUnit builds a new class instance for each test, so
    ''' the count keeps rising for the whole run.
    ''' </summary>
    Private Shared Sayac As Integer

    Public Sub New(sunucu As SqlSunucu)
        ' Turkish culture on the test thread: V13 expects CDec(32.5).ToString("0.##") to give
        ' "32,5", and the form's own parsing and formatting run on this same thread.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Me.Sunucu = sunucu
    End Sub

    ''' <summary>
    ''' Converts a scalar to Decimal so counts compare with 0D and 1D. A NULL result (DBNull) makes
    ''' CDec throw, so each query must return a value.
    ''' </summary>
    Private Function Sayi(sql As String) As Decimal
        Return CDec(Sunucu.Deger(sql))
    End Function

    ''' <summary>
    ''' The counter makes codes unique within the run, and six hex characters of a new GUID make
    ''' them unique across runs on the same database. The third call gives "KF3" plus six uppercase
    ''' hex digits. V11's typed "KF" matches several accounts because every code here shares that
    ''' prefix.
    ''' </summary>
    Private Function Yeni() As String
        Sayac += 1
        Return "KF" & Sayac & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
    End Function

    ''' <summary>A cash card on a ledger account of its own.</summary>
    Private Function Kasa(Optional CalFlag As Integer = 1, Optional TarKont As Integer = 0) As String
        Dim Kod = Yeni()
        ' The ledger account "100 <code>" is written before the card that names it in KASMUHKODU,
        ' and Kaydet_SonucYoksa later points the card at a missing account. CalFlag 0 gives the
        ' closed-card refusal and TarKont 1 the date refusal, both checked in Kaydet_Reddedilir.
        Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('100 " & Kod & "','Kasa " & Kod & "')")
        Sunucu.Deger("INSERT INTO KASAKART (KASKOD,KASADI,KASMUHKODU,KASCALFLAG,KASTARKONT) VALUES ('" & Kod & "','Kasa " & Kod & "','100 " & Kod & "'," & CalFlag & "," & TarKont & ")")
        Return Kod
    End Function

    Private Function Cari() As String
        Dim Kod = Yeni()
        ' The customer's ledger account is "120 <code>" and its title "Ünvan <code>". V4 and V11
        ' expect exactly these in KASHARMUHKOD and KASHARCARUNVAN once the customer code is
        ' entered on a line.
        Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('120 " & Kod & "','Alıcı " & Kod & "')")
        Sunucu.Deger("INSERT INTO CARKART (CARKOD,CARUNVAN,CARMUHKODU) VALUES ('" & Kod & "','Ünvan " & Kod & "','120 " & Kod & "')")
        Return Kod
    End Function

    ''' <summary>A new voucher of the type, as the list's "Yeni Kasa Fişi" opens it (shown modeless here).</summary>
    Private Function Fis(Tip As Integer) As FrmKasaFis
        ' Tip follows the titles asserted below: 1 gives TAHSIL, 2 TEDIYE and 3 VIRMAN.
        Dim f As New FrmKasaFis
        ' The type is set before Show, and Bekle then pumps messages so Load and the grid setup
        ' have run before the caller types into it.
        f.Yeni_kasa_fisi(Tip)
        f.Show()
        Ekran.Bekle()
        Return f
    End Function

    ''' <summary>Types a value into a line cell the way the grid posts it (focused row, CellValueChanged).</summary>
    Private Sub Hucre(f As FrmKasaFis, Satir As Integer, Alan As String, Deger As Object)
        ' Focusing first matters because SetRowCellValue raises CellValueChanged before it
        ' returns.
        f.GridViewKasaFisHar.FocusedRowHandle = Satir
        f.GridViewKasaFisHar.SetRowCellValue(Satir, Alan, Deger)
    End Sub

    ''' <summary>
    ''' Calls a method by name, private ones included, on the object's type or on the nearest base
    ''' that declares it. GetMethod with NonPublic does not return private methods of base classes,
    ''' hence the walk up BaseType.
    ''' </summary>
    Private Shared Sub Cagir(Nesne As Object, Ad As String, ParamArray Args() As Object)
        Dim t = Nesne.GetType
        Do
            ' If one level declares several overloads of that name, GetMethod throws
            ' AmbiguousMatchException. If no level has it, t becomes Nothing past Object and the
            ' next GetMethod throws NullReferenceException.
            Dim m = t.GetMethod(Ad, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If m IsNot Nothing Then m.Invoke(Nesne, Args) : Return
            t = t.BaseType
        Loop
    End Sub

    ''' <summary>Presses button i of a header editor.</summary>
    Private Shared Sub Dugme(e As ButtonEdit, Optional i As Integer = 0)
        ' The button object itself is passed to the editor's DugmeTikla. Index 1 is the second
        ' button, which V13 presses on the currency boxes.
        Cagir(e, "DugmeTikla", e.Properties.Buttons(i))
    End Sub

    ''' <summary>Picker responder: double-clicks the row whose Alan equals Deger in the form's grid.</summary>
    Private Shared Function Sec(Alan As String, Deger As String) As Func(Of Form, Boolean)
        ' Each call returns a fresh responder. Ekran drops a responder once it returns True, so
        ' one Sec answers one picker. A False leaves it waiting for the next modal form.
        Return Function(f)
                   For Each g In Kontroller(f).OfType(Of GridControl)
                       Dim v = CType(g.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                       ' A grid is searched when either its view or its bound DataTable has a
                       ' column Alan, so fields without a view column count too.
                       If v.Columns(Alan) Is Nothing AndAlso Not (TypeOf g.DataSource Is DataTable AndAlso CType(g.DataSource, DataTable).Columns.Contains(Alan)) Then Continue For
                       For i = 0 To v.DataRowCount - 1
                           ' Values are trimmed before the compare, so padded codes still match.
                           ' The first matching row in the first such grid wins.
                           If v.GetRowCellValue(i, Alan).ToString.Trim = Deger Then
                               v.FocusedRowHandle = i
                               ' BeginInvoke defers the double-click until Ekran's Tick handler
                               ' has returned. The picker then handles it from the message loop,
                               ' not from inside the loop over open forms.
                               f.BeginInvoke(Sub() Cagir(g, "CiftTik"))
                               Return True
                           End If
                       Next
                   Next
                   Return False
               End Function
    End Function

    Private Shared Function Kontroller(c As Control) As IEnumerable(Of Control)
        ' Depth-first and lazy: each child is followed by all of its descendants, so nested grids
        ' and picture boxes are found.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Kontroller(x)))
    End Function

    ''' <summary>Modal-form responder: runs Isle on a form of type T, then closes it.</summary>
    Private Shared Function Oku(Of T As Form)(Isle As Action(Of T)) As Func(Of Form, Boolean)
        ' Isle runs on the live, loaded form, and setting Cancel then ends its ShowDialog once the
        ' tick returns. A form of another type returns False and is offered to the next responder.
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   Isle(CType(f, T))
                   f.DialogResult = DialogResult.Cancel
                   Return True
               End Function
    End Function

    Private Shared Function Tablo(g As GridControl) As DataTable
        ' A direct cast, which throws when the grid is not bound to a DataTable.
        Return CType(g.DataSource, DataTable)
    End Function

    Private Shared Function Tutar(t As DataTable, d As Decimal) As Boolean
        ' True when any Decimal cell of any row equals d, whatever the column, so a line amount
        ' and a total both count. Values held as Double or Integer never match.
        Return t.Rows.Cast(Of DataRow).Any(Function(r) r.ItemArray.Any(Function(v) TypeOf v Is Decimal AndAlso CDec(v) = d))
    End Function

    Private Function Bakiye(Kod As String) As Decimal
        ' KASBAKIYE is the balance kept on the card itself, so these checks show what save and
        ' delete wrote there, not a sum of lines.
        Return Sayi("SELECT KASBAKIYE FROM KASAKART WHERE KASKOD='" & Kod & "'")
    End Function

    ''' <summary>A collection voucher (type 1) of one customer line, filled and saved.</summary>
    Private Function Tahsilat(KasKod As String, CarKod As String, Tutar As Decimal) As FrmKasaFis
        ' Line order matters: the type comes first, then the customer (which fills title and
        ' ledger account), then the debit amount. A refused save leaves the ref box at "0", which
        ' Kaydet_Reddedilir and Yetki rely on.
        Dim f = Fis(1)
        f.txtkasfiskod.Text = KasKod
        Hucre(f, 0, "KASHARISTIPNO", 1)
        Hucre(f, 0, "KASHARCARKOD", CarKod)
        Hucre(f, 0, "KASHARBORC", Tutar)
        f.btnKaydet.PerformClick()
        Return f
    End Function

    ''' <summary>A transfer voucher (type 3) from A to B, filled and saved.</summary>
    Private Function Virman(A As String, B As String, Tutar As Decimal, Optional Tarih As Date = Nothing) As FrmKasaFis
        Dim f = Fis(3)
        ' Tarih defaults to Nothing, that is Date.MinValue, so only a given date replaces the
        ' form's own.
        If Tarih <> Nothing Then f.txtkasfistar.EditValue = Tarih
        f.txtkasfiskod.Text = A
        f.txtKasFisKarKod.Text = B
        Hucre(f, 0, "KASHARISTIPNO", 3)
        ' The amount goes in the credit column, and V4_Virman then finds A at -75 and B at +75.
        Hucre(f, 0, "KASHARALACAK", Tutar)
        f.btnKaydet.PerformClick()
        Return f
    End Function

    ''' <summary>Opens the "Detay Bilgi" submenu (its ItemPress sets which items are enabled).</summary>
    Private Shared Sub DetayBilgi(f As FrmKasaFis)
        ' There is no mouse press, so the private delegate field behind ItemPress is read and
        ' every handler in it is called with a click argument for the submenu. With no handler
        ' attached the field is Nothing and the call throws NullReferenceException.
        Dim Olay = GetType(DevExpress.XtraBars.BarSubItem).GetField("ItemPressEvent", BindingFlags.NonPublic Or BindingFlags.Instance)
        CType(Olay.GetValue(f.btnDetayBilgii), [Delegate]).DynamicInvoke(f.btnDetayBilgii, New DevExpress.XtraBars.ItemClickEventArgs(f.btnDetayBilgii))
    End Sub

    Private Shared Function SilCevap(m As String) As DialogResult
        ' Answers No only to the box that starts with "İşlemi Kesmek" and Yes to all others. V5
        ' shows that Yes to that box leaves the voucher in place, so No lets the delete go on.
        Return If(m.StartsWith("İşlemi Kesmek"), DialogResult.No, DialogResult.Yes)
    End Function

    <Fact>
    Public Sub V1_Yeni_SecilenTipteBosFis()
        ' The type picker that btnYeni opens is answered with type 3.
        Using E As New Ekran(Sec("KASFTNO", "3"))
            Dim f = Fis(1)
            ' A header value is typed first so the test shows that Yeni clears it.
            f.txtkasfiskod.Text = "X"
            Assert.True(f.colKasCarKod.Visible)
            f.btnYeni.PerformClick()
            Assert.Equal("Kasa Fiş (VIRMAN)", f.Text)
            Assert.Equal("", f.txtkasfiskod.Text)
            Assert.Equal("0", f.txtkasfisrefno.Text)
            Assert.False(f.colKasCarKod.Visible)
            ' A new voucher carries 51 blank line rows; V2 counts 52 after loading a voucher of
            ' one line.
            Assert.Equal(51, f.GridViewKasaFisHar.DataRowCount)
            ' Yeni shows no message box here, even with "X" typed.
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V2_Liste_FisAcilir()
        Using E As New Ekran
            Dim K = Kasa(), C = Cari()
            Dim Ref = Tahsilat(K, C, 12D).txtkasfisrefno.Text
            Dim f = Fis(2)
            ' The list picker is added only now, since Ref is known only after Tahsilat's save.
            ' Opening it from a type-2 form still loads the type-1 voucher with its own title.
            E.Pencereler.Add(Sec("KASFISREFNO", Ref))
            f.btnListe.PerformClick()
            Assert.Equal("Kasa Fiş (TAHSIL)(" & Ref & ")", f.Text)
            Assert.Equal(K, f.txtkasfiskod.Text)
            Assert.Equal(C, f.GridViewKasaFisHar.GetRowCellValue(0, "KASHARCARKOD"))
            Assert.Equal(12D, CDec(f.GridViewKasaFisHar.GetRowCellValue(0, "KASHARBORC")))
            ' One saved line plus 51 blank rows gives 52.
            Assert.Equal(52, f.GridViewKasaFisHar.DataRowCount)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V3_Gezinme_OncekiSonrakiIlkSon()
        Using E As New Ekran
            Dim K = Kasa(), C = Cari()
            Dim R1 = Tahsilat(K, C, 1D).txtkasfisrefno.Text
            ' The transfer between R1 and R2 uses a box created inline and also writes its counter
            ' voucher.
            Virman(K, Kasa(), 2D)
            Dim f = Tahsilat(K, C, 3D)
            Dim R2 = f.txtkasfisrefno.Text
            ' Önceki from R2 lands on R1 and Sonraki returns to R2, stepping over the transfer and
            ' its counter voucher between them.
            f.btnOnceki.PerformClick()
            Assert.Equal(R1, f.txtkasfisrefno.Text)
            f.btnSonraki.PerformClick()
            Assert.Equal(R2, f.txtkasfisrefno.Text)
            f.btnIlk.PerformClick()
            ' İlk and Son are checked against MIN and MAX over the whole table, which every test
            ' in the collection writes to.
            Assert.Equal(Sunucu.Deger("SELECT MIN(KASFISREFNO) FROM KASAFIS").ToString, f.txtkasfisrefno.Text)
            f.btnSon.PerformClick()
            Assert.Equal(Sunucu.Deger("SELECT MAX(KASFISREFNO) FROM KASAFIS").ToString, f.txtkasfisrefno.Text)
            Assert.DoesNotContain(E.Mesajlar, Function(m) m.StartsWith("Kayıt Bulunamadı"))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V4_Kaydet_CariSatir_CariVeMuhasebeFisleriBagli()
        Using E As New Ekran
            Dim K = Kasa(), C = Cari()
            Dim f = Fis(1)
            f.txtkasfiskod.Text = K
            f.txtkasfishazaciklama.Text = "Hazırlayan notu"
            Hucre(f, 0, "KASHARISTIPNO", 1)
            Hucre(f, 0, "KASHARCARKOD", C)
            Hucre(f, 0, "KASHARBORC", 250.5D)
            ' Entering the customer code filled the title and ledger account with the values Cari
            ' wrote.
            Assert.Equal("Ünvan " & C, f.GridViewKasaFisHar.GetRowCellValue(0, "KASHARCARUNVAN"))
            Assert.Equal("120 " & C, f.GridViewKasaFisHar.GetRowCellValue(0, "KASHARMUHKOD"))
            Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('602 " & K & "','Gelir " & K & "')")
            Hucre(f, 1, "KASHARISTIPNO", 1) : Hucre(f, 1, "KASHARMUHKOD", "602 " & K) : Hucre(f, 1, "KASHARBORC", 100D)
            f.btnKaydet.PerformClick()
            Assert.Contains("Kayıt Başarıyla Yapıldı ...", E.Mesajlar)
            ' These three refs, read from the form after the save, tie the cash, customer and
            ' ledger vouchers together in the queries below.
            Dim Ref = f.txtkasfisrefno.Text, Car = f.txtkasfistopcarrefno.Text, Muh = f.txtkasfismuhrefno.Text
            Dim W = " FROM KASAFIS WHERE KASFISREFNO=" & Ref
            ' Debit total = 250.5 (customer line) + 100 (ledger line) = 350.5.
            Assert.Equal(350.5D, Sayi("SELECT KASFISBORCTOP" & W))
            Assert.Equal("Hazırlayan notu", Sunucu.Deger("SELECT KASFISHAZNOT" & W))
            Assert.Equal(Car, Sunucu.Deger("SELECT KASFISTOPCARREFNO" & W).ToString)
            ' The line's type code is stored in Turkish capitals, with the dotted İ.
            Assert.Equal("TAHSİLAT", Sunucu.Deger("SELECT KASHARISTIPKOD FROM KASAHAR WHERE KASHARREFNO=" & Ref))
            Assert.Equal(C, Sunucu.Deger("SELECT CARFISCARKOD FROM CARFIS WHERE CARFISTOPREFNO=" & Car))
            ' The customer who paid in is credited, as his ledger account is.
            Assert.Equal(250.5D, Sayi("SELECT CARHARTUTAR FROM CARHAR WHERE CARHARGCFLAG=2 AND CARHARTOPREFNO=" & Car))
            Assert.Equal(250.5D, Sayi("SELECT CARFISALACAKTOP-CARFISBORCTOP FROM CARFIS WHERE CARFISTOPREFNO=" & Car))
            ' Both lines' cash side on the box's account.
            Assert.Equal(350.5D, Sayi("SELECT SUM(MUHHARTUTAR) FROM MUHHAR WHERE MUHHARREFNO=" & Muh & " AND MUHHARBATIPI=1 AND MUHHARMUHKOD='100 " & K & "'"))
            ' The opposite side holds the customer line's 250.5 on the customer's ledger account.
            Assert.Equal(250.5D, Sayi("SELECT MUHHARTUTAR FROM MUHHAR WHERE MUHHARREFNO=" & Muh & " AND MUHHARBATIPI=2 AND MUHHARMUHKOD='120 " & C & "'"))
            ' The card's balance rose by the full 350.5.
            Assert.Equal(350.5D, Bakiye(K))
            ' The form's movement grid shows that total among its decimal cells.
            Assert.True(Tutar(Tablo(f.GridControl2), 350.5D))
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>
    ''' Mended (ManageKasa): a transfer reserved its counter voucher ref but wrote nothing under it, so the
    ''' counter box's balance, cash book and movement list never showed it; and a voucher with no ledger line
    ''' kept its reserved ledger ref, which the next voucher's ledger voucher then took as well.
    ''' </summary>
    <Fact>
    Public Sub V4_Virman_KarsiKasadaGorunur_SilmeIkisiniKaldirir()
        Using E As New Ekran
            Dim A = Kasa(), B = Kasa()
            Dim f = Virman(A, B, 75D)
            ' The counter voucher takes the next ref: a transfer saved as Ref writes its twin as
            ' Ref + 1.
            Dim Ref = CInt(f.txtkasfisrefno.Text)
            Assert.Equal(Ref + 1, CInt(f.txtkasfiskarsirefno.Text))
            Assert.Equal(-75D, Bakiye(A))
            Assert.Equal(75D, Bakiye(B))
            ' The twin row points back, with KASFISKARREFNO = Ref and A as the other box.
            Assert.Equal(A, Sunucu.Deger("SELECT KASFISKASKARSIKOD FROM KASAFIS WHERE KASFISREFNO=" & (Ref + 1) & " AND KASFISKARREFNO=" & Ref))
            ' B's single movement is an entry (flag 1) of 75.
            Assert.Equal(75D, Sayi("SELECT KASHARTUTAR FROM KASAHAR WHERE KASHARGCFLAG=1 AND KASHARKASKOD='" & B & "'"))
            ' A transfer has no ledger line, so its ledger ref stays "0".
            Assert.Equal("0", f.txtkasfismuhrefno.Text)
            Dim Defter As DataTable = Nothing, Hareket As DataTable = Nothing
            ' Responders are added just before each click because each one answers a single form.
            ' Oku closes the cash book and the card once their tables are read.
            E.Pencereler.Add(Oku(Of FrmKasaDefteri)(Sub(d) Defter = Tablo(d.GridControl1)))
            ' The submenu's press handler must run first to enable the counter-box items.
            DetayBilgi(f)
            f.btnSeciliKarsiKasaDefteri.PerformClick()
            E.Pencereler.Add(Oku(Of FrmKasaKarti)(Sub(k)
                                                     ' The movement tab is selected before GridControl2
                                                     ' is read.
                                                     k.XtraTabControl1.SelectedTabPage = k.tabHareket
                                                     Hareket = Tablo(k.GridControl2)
                                                 End Sub))
            f.btnSeciliKarsiKasaKarti.PerformClick()
            Assert.True(Tutar(Defter, 75D))
            Assert.True(Tutar(Hareket, 75D))

            ' A later voucher takes its own ledger ref. Re-saving the transfer right after must
            ' leave that voucher at its two lines, the cash side and the customer side.
            Dim Muh = Tahsilat(A, Cari(), 5D).txtkasfismuhrefno.Text
            f.btnKaydet.PerformClick()
            Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM MUHHAR WHERE MUHHARREFNO=" & Muh))
            ' Re-saving keeps exactly one counter voucher at Ref + 1.
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM KASAFIS WHERE KASFISREFNO=" & (Ref + 1)))

            E.Cevap = AddressOf SilCevap
            ' Deleting the transfer removes both vouchers and B's movements. A goes from -75 + 5 =
            ' -70 back to 5, and B returns to 0.
            f.btnSil.PerformClick()
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASAFIS WHERE KASFISREFNO IN (" & Ref & "," & (Ref + 1) & ")"))
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASAHAR WHERE KASHARKASKOD='" & B & "'"))
            Assert.Equal(5D, Bakiye(A))
            Assert.Equal(0D, Bakiye(B))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V4_KaydetVeYeni_YeniFormAcilir()
        ' This Sec answers the type picker that Kaydet ve Yeni opens, choosing type 2.
        Using E As New Ekran(Sec("KASFTNO", "2"))
            Dim f = Fis(1)
            f.txtkasfiskod.Text = Kasa()
            Hucre(f, 0, "KASHARISTIPNO", 1)
            ' A line with no customer: only a type and an amount.
            Hucre(f, 0, "KASHARBORC", 8D)
            f.btnKaydetYeni.PerformClick()
            Ekran.Bekle()
            ' Acik returns the last open FrmKasaFis, which is the one the button opened. The saved
            ' f keeps its non-zero ref.
            Dim Yeni = Ekran.Acik(Of FrmKasaFis)()
            Assert.NotSame(f, Yeni)
            Assert.Equal("Kasa Fiş (TEDIYE)", Yeni.Text)
            Assert.Equal("0", Yeni.txtkasfisrefno.Text)
            Assert.NotEqual("0", f.txtkasfisrefno.Text)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>
    ''' Mended (FrmKasaFis.SilClick): the delete removed only KASAFIS and KASAHAR, so the voucher's ledger and
    ''' customer vouchers stayed and the cash box kept the deleted amount in its balance.
    ''' </summary>
    <Fact>
    Public Sub V5_Sil_BagliFislerVeBakiye()
        Using E As New Ekran
            Dim K = Kasa()
            Dim f = Tahsilat(K, Cari(), 40D)
            ' A sent e-ledger month before the current one does not block deleting today's
            ' voucher.
            Dim Once = Today.AddMonths(-1)
            Sunucu.Deger("INSERT INTO EDEFTER (EDEFYIL,EDEFAY) VALUES (" & Once.Year & "," & Once.Month & ")")
            ' Refs are read before the delete, which resets the form.
            Dim Ref = f.txtkasfisrefno.Text, Muh = f.txtkasfismuhrefno.Text, Car = f.txtkasfistopcarrefno.Text
            E.Cevap = AddressOf SilCevap
            f.btnSil.PerformClick()
            Assert.Contains("Kayıt Başarıyla Silindi ...", E.Mesajlar)
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM KASAHAR WHERE KASHARREFNO=" & Ref))
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM MUHFIS WHERE MUHFISREFNO=" & Muh))
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM CARHAR WHERE CARHARTOPREFNO=" & Car))
            ' The balance is back to 0 once the 40 is taken off.
            Assert.Equal(0D, Bakiye(K))
            Assert.Equal("0", f.txtkasfisrefno.Text)
            Assert.Equal("Kasa Fiş (TAHSIL)", f.Text)

            Dim g = Tahsilat(K, Cari(), 4D)
            ' Yes to every box, including the one SilCevap answers No, stops the delete, and the 4
            ' stays on the balance.
            E.Cevap = Function(m) DialogResult.Yes
            g.btnSil.PerformClick()
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM KASAFIS WHERE KASFISREFNO=" & g.txtkasfisrefno.Text))
            Assert.Equal(4D, Bakiye(K))

            ' Mended: the e-ledger check never read the sent months, so a voucher of a sent month was deleted too.
            Sunucu.Deger("INSERT INTO EDEFTER (EDEFYIL,EDEFAY) VALUES (" & Today.Year & "," & Today.Month & ")")
            E.Cevap = AddressOf SilCevap
            g.btnSil.PerformClick()
            ' EDEFTER is emptied right away, both months included, so later tests on this database
            ' are not blocked.
            Sunucu.Deger("DELETE FROM EDEFTER")
            Assert.Contains("E-Defter Gönderilmiş Ayda İşlem Yapılamaz ...", E.Mesajlar)
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM KASAFIS WHERE KASFISREFNO=" & g.txtkasfisrefno.Text))
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>The design's text is checked, and its page shown in the preview (no printer here: drawn as images).</summary>
    <Fact>
    Public Sub V6_Yazdir_DizaynOnizleme()
        Dim Dz As Form = Nothing
        Dim Sayfa = 0
        ' The first responder takes only the design-type form, double-clicks design 1 and stores
        ' the form. The second matches the preview by its title and counts its PictureBox
        ' controls, one per page.
        Using E As New Ekran(Function(x) TypeOf x Is ObredexForms.FrmListDizaynTip AndAlso Sec("DZYNO", "1")(x) AndAlso Tut(Dz, x),
                             Function(x) x.Text = "Baskı Önizleme" AndAlso Oku(Of Form)(Sub(d) Sayfa = Kontroller(d).OfType(Of PictureBox).Count)(x))
            Dim C = Cari()
            Dim f = Tahsilat(Kasa(), C, 6D)
            f.btnYazdir.PerformClick()
            ' The design form is closed by now, but its private Yazilacak list is still read from
            ' the object.
            Dim Satirlar = CType(GetType(ObredexForms.FrmListDizaynTip).GetField("Yazilacak", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dz), List(Of String))
            Assert.Equal("Kasa Fişi - " & f.txtkasfisrefno.Text, Satirlar(0))
            Assert.Contains(Satirlar, Function(s) s.Contains(C))
            ' OK comes from the double-click that chose a design, not from Oku, which would have
            ' set Cancel.
            Assert.Equal(DialogResult.OK, Dz.DialogResult)
            Assert.Equal(1, Sayfa)
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>
    ''' Writes into the closure's variable through ByRef and returns True, so it can end an AndAlso
    ''' chain.
    ''' </summary>
    Private Shared Function Tut(ByRef Yer As Form, f As Form) As Boolean
        Yer = f
        Return True
    End Function

    <Fact>
    Public Sub V7_KayitBilgisi_IkiDugme()
        Dim Ekleyen As New List(Of String)
        ' The same responder is listed twice because Ekran removes one entry each time a form is
        ' answered, and the two buttons each open one form.
        Dim Bilgi = Oku(Of ObredexForms.FrmKayitBilgi)(Sub(k) Ekleyen.Add(k.lblEkleyen.Text))
        Using E As New Ekran(Bilgi, Bilgi)
            Dim f = Tahsilat(Kasa(), Cari(), 7D)
            f.btnKayitBilgi.PerformClick()
            f.btnKayitBilgisi.PerformClick()
            ' Both buttons open the record-info form with the same creator text.
            Assert.Equal({"ADMIN Yönetici", "ADMIN Yönetici"}, Ekleyen)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V8_KasaSecimi_DugmeVeEnter()
        Using E As New Ekran
            Dim A = Kasa(), B = Kasa()
            Dim f = Fis(3)
            E.Pencereler.Add(Sec("KASKOD", A))
            ' The button on the name box opens the box picker, and choosing A fills both code and
            ' name.
            Dugme(f.txtkasfisad)
            Assert.Equal(A, f.txtkasfiskod.Text)
            Assert.Equal("Kasa " & A, f.txtkasfisad.Text)
            E.Pencereler.Add(Sec("KASKOD", B))
            ' The counter box's name box works the same way.
            Dugme(f.txtKasFisKarAd)
            Assert.Equal("Kasa " & B, f.txtKasFisKarAd.Text)
            f.txtKasFisKarKod.Text = A
            ' Enter on the counter-code box looks up the typed code without any picker.
            Cagir(f.txtKasFisKarKod, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Kasa " & A, f.txtKasFisKarAd.Text)
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V12_BaslikSecicileri()
        Dim O = Yeni()
        ' Special codes for objects 6, 7 and 8 of module 37, one per header special-code box.
        For n = 6 To 8
            Sunucu.Deger("INSERT INTO OZELKOD (OZKMODUL,OZKNESNE,OZKKOD,OZKACIKLAMA) VALUES (37," & n & ",'" & O & n & "','Özel')")
        Next
        Sunucu.Deger("INSERT INTO MASMER (MASMERKOD,MASMERADI) VALUES ('" & O & "','Merkez')")
        ' A rate row dated 2001-01-03 (yyyymmdd) for EUR, of this test's rate type, at 1.5.
        Sunucu.Deger("INSERT INTO DOVKUR (DOVKURTAR,DOVKURKOD,DOVKURTUR,DOVKUR) VALUES ('20010103','EUR','" & O & "',1.5)")
        ' Responders follow the order in which the pickers open below: nine boxes, then the rate
        ' picker. KULKOD is listed three times because each Sec answers only once.
        Using E As New Ekran(Sec("OZKKOD", O & "6"), Sec("OZKKOD", O & "7"), Sec("OZKKOD", O & "8"), Sec("DOVKOD", "USD"), Sec("DOVTURKOD", "DS"),
                             Sec("MASMERKOD", O), Sec("KULKOD", "ADMIN"), Sec("KULKOD", "ADMIN"), Sec("KULKOD", "ADMIN"), Sec("DOVKURTUR", O))
            Dim f = Fis(1)
            Dim Kutular = {f.txtkasfisozkod1, f.txtkasfisozkod2, f.txtkasfisozkod3, f.txtkasfisdovkod, f.txtkasfisdovtur, f.txtkasfismasmer, f.txtkasfishazkod, f.txtkasfiskontrolkod, f.txtkasfisonaykod}
            For Each b In Kutular
                ' Emptied first, so the asserted text can only have come from the picker.
                b.Text = ""
                Dugme(b)
            Next
            Assert.Equal({O & "6", O & "7", O & "8", "USD", "DS", O, "ADMIN", "ADMIN", "ADMIN"}, Kutular.Select(Function(b) b.Text).ToArray)
            f.txtkasfisdovtar.EditValue = #1/1/2001#
            Dugme(f.txtkasfisdovkur)
            Assert.Equal({"EUR", O}, {f.txtkasfisdovkod.Text, f.txtkasfisdovtur.Text})
            Assert.Equal(1.5D, CDec(f.txtkasfisdovkur.EditValue))
            ' Picking the rate row set code, type and rate, and also moved the date from 1/1 to
            ' the row's 1/3.
            Assert.Equal(#1/3/2001#, CDate(f.txtkasfisdovtar.EditValue))
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V11_SatirSecicileri()
        Dim O = Yeni()
        ' A special code for object 9, read by the line's special-code picker.
        Sunucu.Deger("INSERT INTO OZELKOD (OZKMODUL,OZKNESNE,OZKKOD,OZKACIKLAMA) VALUES (37,9,'" & O & "','Satır')")
        Sunucu.Deger("INSERT INTO MASMER (MASMERKOD,MASMERADI) VALUES ('" & O & "','Merkez')")
        Dim K = Kasa(), C = Cari()
        Using E As New Ekran(Sec("OZKKOD", O), Sec("MUHKOD", "100 " & K), Sec("CARKOD", C), Sec("DOVKOD", "EUR"), Sec("DOVTURKOD", "EA"), Sec("MASMERKOD", O))
            Dim f = Fis(1)
            Dim v = f.GridViewKasaFisHar
            v.FocusedRowHandle = 0
            ' Bas sets the focused column where the handler needs it (currency code and type). It
            ' then calls the repository item's DugmeTiklandi with a new ButtonEdit as sender and
            ' the item's first button.
            Dim Bas = Sub(r As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit, Alan As String)
                          If Alan <> "" Then v.FocusedColumn = v.Columns(Alan)
                          Cagir(r, "DugmeTiklandi", New ButtonEdit, New ButtonPressedEventArgs(r.Buttons(0)))
                      End Sub
            Bas(f.secozkod, "")
            Bas(f.secmuhkod, "")
            ' Read now, because choosing the customer next overwrites KASHARMUHKOD with "120 " &
            ' C, as asserted below.
            Dim Muh = {v.GetRowCellValue(0, "KASHARMUHKOD"), v.GetRowCellValue(0, "KASHARMUHADI")}
            Bas(f.seccarkod, "")
            Bas(f.secdovkod, "KASHARDOVKOD")
            Bas(f.secdovtur, "KASHARDOVTUR")
            Bas(f.secmasmer, "")
            Assert.Equal({"100 " & K, "Kasa " & K}, Muh)
            Assert.Equal({O, C, "Ünvan " & C, "120 " & C, "EUR", "EA", O},
                         {"KASHAROZKOD", "KASHARCARKOD", "KASHARCARUNVAN", "KASHARMUHKOD", "KASHARDOVKOD", "KASHARDOVTUR", "KASHARMASMER"}.Select(Function(a) v.GetRowCellValue(0, a).ToString).ToArray)
            Assert.Empty(E.Mesajlar)
            ' Mended: a typed text that matches several accounts opened no picker and kept the earlier name.
            E.Pencereler.Add(Sec("MUHKOD", "100 " & K))
            Hucre(f, 0, "KASHARMUHKOD", "KF")
            Assert.Equal({"100 " & K, "Kasa " & K}, {v.GetRowCellValue(0, "KASHARMUHKOD"), v.GetRowCellValue(0, "KASHARMUHADI")})
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V13_V14_BaslikDegerleriSatirlara()
        Using E As New Ekran
            Dim f = Fis(1)
            ' Rows 0 and 1 get a line type; row 2 stays empty and receives no header values, as
            ' checked below.
            Hucre(f, 0, "KASHARISTIPNO", 1)
            Hucre(f, 1, "KASHARISTIPNO", 2)
            f.txtkasfisdovkod.Text = "USD"
            f.txtkasfisdovtur.Text = "DA"
            f.txtkasfisdovkur.EditValue = 32.5D
            f.txtkasfisevrakno1.Text = "EV-9"
            ' Button 1 of each currency box copies its value onto the filled lines; the
            ' document-number box does this with its only button.
            Dugme(f.txtkasfisdovkod, 1)
            Dugme(f.txtkasfisdovtur, 1)
            Dugme(f.txtkasfisdovkur, 1)
            Dugme(f.txtkasfisevrakno1)
            Dim v = f.GridViewKasaFisHar
            For i = 0 To 1
                ' Under tr-TR the rate 32.5 prints as "32,5".
                Assert.Equal({"USD", "DA", "32,5", "EV-9"}, {v.GetRowCellValue(i, "KASHARDOVKOD").ToString, v.GetRowCellValue(i, "KASHARDOVTUR").ToString,
                                                            CDec(v.GetRowCellValue(i, "KASHARDOVKUR")).ToString("0.##"), v.GetRowCellValue(i, "KASHAREVRAKNO").ToString})
            Next
            Assert.Equal("", v.GetRowCellValue(2, "KASHARDOVKOD").ToString)
            ' Each of the four presses shows one message box.
            Assert.Equal(4, E.Mesajlar.Count)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V15_SatirAraclari()
        ' A semicolon-separated file with a header row and one line to import; the export target
        ' goes in the same data folder.
        Dim Dosya = IO.Path.Combine(Sunucu.Veri, Yeni() & ".txt")
        IO.File.WriteAllText(Dosya, "KASHARISTIPNO;KASHARACIKLAMA;KASHARBORC" & vbCrLf & "1;Dışarıdan;9")
        Dim Cikti = IO.Path.Combine(Sunucu.Veri, Yeni() & ".xlsx")
        ' The export dialog is filled and run, then cancelled by Oku. Sec answers the type picker
        ' that btnYeni opens near the end.
        Using E As New Ekran(Oku(Of ObredexForms.FrmExport)(Sub(x)
                                                                 x.txtDosya.Text = Cikti
                                                                 x.cmbBicim.SelectedIndex = 0
                                                                 x.btnAktar.PerformClick()
                                                             End Sub), Sec("KASFTNO", "1"))
            Dim f = Fis(1)
            Dim v = f.GridViewKasaFisHar
            Dim Ac = Function(i As Integer) v.GetRowCellValue(i, "KASHARACIKLAMA").ToString
            Hucre(f, 0, "KASHARACIKLAMA", "a")
            Hucre(f, 1, "KASHARACIKLAMA", "b")
            v.FocusedRowHandle = 1
            v.FocusedColumn = v.Columns("KASHARACIKLAMA")
            v.ShowEditor()
            f.btnSatirEkle.PerformClick()
            ' The open, unchanged editor leaves the inserted row blank.
            Assert.Equal({"a", "", "b"}, {Ac(0), Ac(1), Ac(2)})
            ' Deleting the focused blank row brings "b" back to row 1.
            f.btnSatırSil.PerformClick()
            Assert.Equal("b", Ac(1))
            ' Up and Down move the focused row and focus follows it, giving b,a and then a,b
            ' again.
            f.btnYukari.PerformClick()
            Assert.Equal({"b", "a"}, {Ac(0), Ac(1)})
            f.btnAsagi.PerformClick()
            Assert.Equal({"a", "b"}, {Ac(0), Ac(1)})
            ' Copy puts a copy of the focused "b" right after it.
            f.btnKopyala.PerformClick()
            Assert.Equal({"a", "b", "b"}, {Ac(0), Ac(1), Ac(2)})
            f.btnOtoGenislik.PerformClick()
            ' After auto-width every visible column is at least as wide as its caption drawn in
            ' the grid's font.
            Assert.All(v.VisibleColumns, Sub(c) Assert.True(c.Width >= TextRenderer.MeasureText(c.Caption, v.GridControl.Font).Width, c.Caption))
            f.btnKolonSecimi.PerformClick()
            Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) x.Text = "Sütun Seçimi")
            f.btnDisaVer.PerformClick()
            Assert.True(IO.File.Exists(Cikti))
            ' The import form opens modeless, so no responder answers it; it is found with Acik
            ' and driven directly.
            f.btnDisardanAl.PerformClick()
            Ekran.Bekle()
            Dim Al = Ekran.Acik(Of ObredexForms.FrmImports)()
            Al.txtDosya.Text = Dosya
            Al.btnAktar.PerformClick()
            Assert.Contains(Enumerable.Range(0, v.DataRowCount), Function(i) Ac(i) = "Dışarıdan" AndAlso CDec(v.GetRowCellValue(i, "KASHARBORC")) = 9D)
            ' The amount editor refuses text it can't read and keeps the amount; cleared, the cell is empty.
            Hucre(f, 0, "KASHARBORC", 2000D)
            v.FocusedColumn = v.Columns("KASHARBORC")
            v.ShowEditor() : v.ActiveEditor.Text = "xyz" : v.CloseEditor()
            Assert.Equal(Of Object)(2000D, v.GetRowCellValue(0, "KASHARBORC"))
            v.ShowEditor() : v.ActiveEditor.Text = "" : v.CloseEditor()
            Assert.IsType(Of DBNull)(v.GetRowCellValue(0, "KASHARBORC"))
            ' After Yeni the grid draws the visible columns in the designer's order.
            f.btnYeni.PerformClick()
            Ekran.Bekle()
            ' Single throws unless the grid holds exactly one DataGridView.
            Dim Izgara = v.GridControl.Controls.OfType(Of DataGridView).Single
            Assert.Equal(v.VisibleColumns.Select(Function(c) c.Caption),
                         Izgara.Columns.Cast(Of DataGridViewColumn).Where(Function(k) k.Visible).OrderBy(Function(k) k.DisplayIndex).Select(Function(k) k.HeaderText))
            Assert.Empty(E.Mesajlar)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V16_V17_BagliMuhasebeVeCariFisi()
        Dim Muh As ObredexMuhasebeForms.FrmMuhasebeFis = Nothing, Car As ObredexCariForms.FrmCarFis = Nothing
        ' Each Oku keeps the linked form it was offered, so its fields can be asserted after it
        ' closes.
        Using E As New Ekran(Oku(Of ObredexMuhasebeForms.FrmMuhasebeFis)(Sub(x) Muh = x), Oku(Of ObredexCariForms.FrmCarFis)(Sub(x) Car = x))
            Dim C = Cari()
            Dim f = Tahsilat(Kasa(), C, 33D)
            ' The buttons on the ledger-ref and customer-ref boxes open the linked vouchers
            ' modally.
            Dugme(f.txtkasfismuhrefno)
            Dugme(f.txtkasfistopcarrefno)
            Assert.Equal(f.txtkasfismuhrefno.Text, Muh.txtRefNo.Text)
            ' The ledger voucher has two lines, the cash side and the customer side.
            Assert.Equal(2, Tablo(Muh.GridControl1).Rows.Count)
            Assert.Equal(C, Car.txtCarKod.Text)
            Assert.True(Tutar(Tablo(Car.GridControl1), 33D))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V18_V24_DetayBilgi()
        Dim Acilan As New List(Of String)
        ' The card form opens twice (a new card, then K's card), so Kart is listed twice; CariKart
        ' likewise.
        Dim Kart = Oku(Of FrmKasaKarti)(Sub(x) Acilan.Add(x.txtkaskod.Text))
        Dim CariKart = Oku(Of ObredexCariForms.FrmCariKart)(Sub(x) Acilan.Add("C" & x.txtCarKod.Text))
        Using E As New Ekran(Kart, Kart, Oku(Of FrmKasaDefteri)(Sub(x) Acilan.Add("D" & x.txtKasKod.Text)), CariKart, CariKart,
                             Oku(Of ObredexCariForms.FrmRprCarEkstre)(Sub(x) Acilan.Add("E" & x.txtCarKod.Text & Tablo(x.GridControl1).Rows.Count)))
            Dim K = Kasa(), C = Cari()
            Dim f = Tahsilat(K, C, 9D)
            f.GridViewKasaFisHar.FocusedRowHandle = 0
            DetayBilgi(f)
            ' A type-1 voucher has no counter box, so that card item stays disabled.
            Assert.True(f.btnSeciliKasaKartiBilgileri.Enabled And f.btnSeciliMusteriBilgileri.Enabled And f.btnKayitBilgi.Enabled)
            Assert.False(f.btnSeciliKarsiKasaKarti.Enabled)
            f.btnYeniKasaKarti.PerformClick()
            f.btnSeciliKasaKartiBilgileri.PerformClick()
            f.btnSeciliKasaDefteri.PerformClick()
            f.btnYeniMusteriKarti.PerformClick()
            f.btnSeciliMusteriBilgileri.PerformClick()
            f.btnSeciliMusteriEkstresi.PerformClick()
            ' A new card opens with an empty code, and the customer extract shows one row.
            Assert.Equal({"", K, "D" & K, "C", "C" & C, "E" & C & "1"}, Acilan)
            ' At most two message boxes are allowed, one of them the save confirmation that
            ' Tahsilat brings.
            Assert.Empty(E.Mesajlar.Skip(2))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V25_EskiEntegre_CariVeMuhasebeden()
        Using E As New Ekran
            Dim K = Kasa(), C1 = Cari(), C2 = Cari()
            Dim f = Fis(1)
            f.txtkasfiskod.Text = K
            ' Two customers on one voucher, so each gets a customer voucher of its own.
            Hucre(f, 0, "KASHARISTIPNO", 1) : Hucre(f, 0, "KASHARCARKOD", C1) : Hucre(f, 0, "KASHARBORC", 10D)
            Hucre(f, 1, "KASHARISTIPNO", 1) : Hucre(f, 1, "KASHARCARKOD", C2) : Hucre(f, 1, "KASHARBORC", 20D)
            f.btnKaydet.PerformClick()
            Dim Ref = f.txtkasfisrefno.Text
            Dim g As New FrmKasaFis
            ' Starting from C2's customer voucher and the customer module, the form finds the cash
            ' voucher without being shown.
            g.Eski_Entegre(CInt(Sunucu.Deger("SELECT CARFISTOPREFNO FROM CARFIS WHERE CARFISCARKOD='" & C2 & "'")), ObredexCommon.Obredex.Enums.Moduller.CARI)
            Assert.Equal(Ref, g.txtkasfisrefno.Text)
            Dim h As New FrmKasaFis
            ' Starting from the ledger ref, the shown form loads the whole voucher: 10 + 20 = 30
            ' across its two lines.
            h.Eski_Entegre(CInt(f.txtkasfismuhrefno.Text), ObredexCommon.Obredex.Enums.Moduller.MUHASEBE)
            h.Show()
            Ekran.Bekle()
            Assert.Equal(Ref, h.txtkasfisrefno.Text)
            Assert.Equal(K, h.txtkasfiskod.Text)
            Assert.Equal(30D, CDec(h.GridViewKasaFisHar.GetRowCellValue(0, "KASHARBORC")) + CDec(h.GridViewKasaFisHar.GetRowCellValue(1, "KASHARBORC")))
            Assert.Equal(2, E.Mesajlar.Count)
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub V26_Kapat_DegisiklikSorulur()
        ' No Ekran.Kapat at the end: both forms close through btnKapat.
        Using E As New Ekran
            Dim f = Fis(1)
            f.txtkasfisaciklama1.Text = "değişti"
            ' A changed description makes Kapat ask, and No keeps the form open.
            E.Cevap = Function(m) DialogResult.No
            f.btnKapat.PerformClick()
            Assert.False(f.IsDisposed)
            Assert.Single(E.Mesajlar)
            E.Cevap = Function(m) DialogResult.Yes
            f.btnKapat.PerformClick()
            Assert.True(f.IsDisposed)
            Dim g = Tahsilat(Kasa(), Cari(), 1D)
            g.btnKapat.PerformClick()
            Assert.True(g.IsDisposed)
            ' The count of 4 is made of two close questions on f, Tahsilat's save confirmation and
            ' one box on closing g.
            Assert.Equal(4, E.Mesajlar.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Kaydet's refusals: nothing is written and the reason is shown. Mended (FrmKasaFis.Kaydet.vb): the counter
    ''' box's date-window check showed its refusal but the save went on.
    ''' </summary>
    <Fact>
    Public Sub Kaydet_Reddedilir_KapaliKasa_TarihDisi_KapaliDonem()
        ' A closed period of module 37 from 2001-06-13 to 2001-06-15; the 6/14/2001 used below
        ' falls inside it.
        Sunucu.Deger("INSERT INTO DONEM (DONEMMODUL,DONEMBASTAR,DONEMBITTAR,DONEMKAPALI) VALUES (37,'20010613','20010615',1)")
        Using E As New Ekran
            ' The count is taken before and compared at the end, so none of the refused saves may
            ' add a voucher.
            Dim Once = Sayi("SELECT COUNT(*) FROM KASAFIS")
            ' Each refusal leaves the ref box at "0" and shows a message with the expected text.
            ' The list is cleared for the next case.
            Dim Dene = Sub(f As FrmKasaFis, Beklenen As String)
                           Assert.Equal("0", f.txtkasfisrefno.Text)
                           Assert.Contains(E.Mesajlar, Function(m) m.Contains(Beklenen))
                           E.Mesajlar.Clear()
                       End Sub
            ' Kasa(0) makes the cash box's working flag 0.
            Dene(Tahsilat(Kasa(0), Cari(), 1D), "Kasa Kartı Çalışma Durumu Kapalı")
            Dene(Virman(Kasa(), Kasa(0), 1D), "Karşı Kasa Kartı Çalışma Durumu Kapalı")
            ' TarKont 1 with yesterday's date is refused, first on the source box, then on the
            ' counter box.
            Dene(Virman(Kasa(1, 1), Kasa(), 1D, Today.AddDays(-1)), "Bu Tarihte İşlem Görmez")
            Dene(Virman(Kasa(), Kasa(1, 1), 1D, Today.AddDays(-1)), "Bu Tarihte İşlem Görmez")
            Dene(Virman(Kasa(), Kasa(), 1D, #6/14/2001#), "Kapalı Bir Döneme Ait")
            ' Mended: the ledger account checks never ran, so a line on an account with sub-accounts was saved.
            Dim Ust = "602 " & Yeni()
            ' Ust has a sub-account Ust & " 01", so typing Ust matches two accounts and opens the
            ' picker that Sec answers with Ust itself.
            Sunucu.Deger("INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES ('" & Ust & "','Gelir'),('" & Ust & " 01','Kira')")
            Dim g = Fis(1)
            g.txtkasfiskod.Text = Kasa()
            E.Pencereler.Add(Sec("MUHKOD", Ust))
            Hucre(g, 0, "KASHARISTIPNO", 1) : Hucre(g, 0, "KASHARMUHKOD", Ust) : Hucre(g, 0, "KASHARBORC", 1D)
            g.btnKaydet.PerformClick()
            Dene(g, "Alt Seviyesi Mevcut")
            Assert.Equal(Once, Sayi("SELECT COUNT(*) FROM KASAFIS"))
            Ekran.Kapat()
        End Using
    End Sub

    ''' <summary>A save that ManageKasa refuses (the card's ledger account is gone) leaves the stored voucher as it was.</summary>
    <Fact>
    Public Sub Kaydet_SonucYoksa_KayitliFisKorunur()
        Using E As New Ekran
            Dim K = Kasa()
            Dim f = Tahsilat(K, Cari(), 7D)
            ' The card now names a ledger account that does not exist, so the re-save cannot build
            ' its ledger side.
            Sunucu.Deger("UPDATE KASAKART SET KASMUHKODU='999 " & K & "' WHERE KASKOD='" & K & "'")
            f.btnKaydet.PerformClick()
            Assert.Contains(E.Mesajlar, Function(m) m.Contains("Oluşturulamadı"))
            ' The saved line and the balance of 7 are still there.
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM KASAHAR WHERE KASHARREFNO=" & f.txtkasfisrefno.Text))
            Assert.Equal(7D, Bakiye(K))
            Ekran.Kapat()
        End Using
    End Sub

    <Fact>
    Public Sub Yetki_ProfilindeHakYoksaKaydetmez()
        ' KulInfo is process-wide, so the old profile is restored in Finally and later tests run
        ' as ADMIN again.
        Dim Eski = KulInfo.KULYETKIKOD
        ' A profile holding right 8 of module 37; a save under it is refused.
        Sunucu.Deger("INSERT INTO YETKI (YETKIKOD,YETKIMODUL,YETKINO) VALUES ('KFSINIRLI',37,8)")
        Try
            KulInfo.KULYETKIKOD = "KFSINIRLI"
            Using E As New Ekran
                Dim f = Tahsilat(Kasa(), Cari(), 1D)
                Assert.Equal("0", f.txtkasfisrefno.Text)
                ' Single also asserts that exactly one message box appeared.
                Assert.Contains("YeniKasaFisKayit", E.Mesajlar.Single)
                Ekran.Kapat()
            End Using
        Finally
            KulInfo.KULYETKIKOD = Eski
        End Try
    End Sub

End Class
