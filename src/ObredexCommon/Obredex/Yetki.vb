Imports System.Data.SqlClient

Namespace Obredex.Yetki
    ''' <summary>
    ''' Rights of a permission profile: the rows of YETKI (YETKIKOD, YETKIMODUL = Enums.Moduller, YETKINO = right).
    ''' A right without a row is refused.
    ''' </summary>
    Public Class Controls
        Private ReadOnly YetkiKod As String
        Private ReadOnly Cmd As SqlCommand
        ''' <summary>
        ''' Rights as "module/number" strings. They are loaded on the first check and then kept, so
        ''' later changes to YETKI are not seen by this instance.
        ''' </summary>
        Private Haklar As HashSet(Of String)

        Public Sub New(yetkiKod As String, cmd As SqlCommand)
            Me.YetkiKod = If(yetkiKod, "")
            Me.Cmd = cmd
        End Sub

        Public Function Kasa(yetki As Obredex.Yetki.Kasa, mesajGoster As Boolean) As Boolean
            ' The right's enum name goes into the refusal message, e.g. Kasa.KasaFisKayit gives
            ' "(KasaFisKayit)".
            Return Var(Enums.Moduller.Kasa, yetki, [Enum].GetName(GetType(Obredex.Yetki.Kasa), yetki), mesajGoster)
        End Function

        Public Function Cari(yetki As Obredex.Yetki.Cari, mesajGoster As Boolean) As Boolean
            Return Var(Enums.Moduller.CARI, yetki, [Enum].GetName(GetType(Obredex.Yetki.Cari), yetki), mesajGoster)
        End Function

        ''' <summary>
        ''' Worked case: Kasa (37) with KasaFisKayit (8) looks for the key "37/8", which is built
        ''' the same way from the YETKIMODUL and YETKINO columns of the profile's rows.
        ''' </summary>
        Private Function Var(modul As Integer, no As Integer, ad As String, mesajGoster As Boolean) As Boolean
            If Haklar Is Nothing Then
                Dim Dt = Tablo(Cmd, "SELECT YETKIMODUL, YETKINO FROM YETKI WHERE YETKIKOD=@E0", YetkiKod)
                ' The HashSet drops duplicate rows. A profile with no rows leaves it empty, and
                ' every check is then refused.
                Haklar = New HashSet(Of String)(Dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "/" & r(1).ToString))
            End If
            If Haklar.Contains(modul & "/" & no) Then Return True
            ' With mesajGoster False the refusal is silent, and only the False return tells the
            ' caller.
            If mesajGoster Then Call New Editors.Messages().Mesaj("Kullanıcı Yetki Hatası ..." & vbCrLf & "Bu İşlem İçin Yetkiniz Yok (" & ad & ").", True)
            Return False
        End Function
    End Class

    ''' <summary>
    ''' These numbers are matched against stored YETKINO values, so renumbering a member changes
    ''' which stored rights it reads.
    ''' </summary>
    Public Enum Kasa
        Goruntule = 1
        Guncelle = 2
        HareketYeniKayıt = 3
        KasaBanka_Goruntule = 4
        KasaDefteri = 5
        KasaEtaYazdir = 6
        KasaFisDegisiklik = 7
        KasaFisKayit = 8
        KasaFisListe = 9
        KasaFisTekliTablosuSilme = 10
        KasaFisTekliTablosunuGoruntuleme = 11
        KasaFisiDuzeltme = 12
        KasaFisiEkleme = 13
        KasaFisiYazdir = 14
        KasaKartFiltre = 15
        KasaKart = 16
        Liste = 17
        Listele = 18
        Listeleme = 19
        Sil = 20
        YeniKasaFisKayit = 21
        YeniKayıt = 22
    End Enum

    Public Enum Cari
        CariEkstre = 1
        CariFiltre = 2
        CariKart = 3
    End Enum
End Namespace

Namespace Obredex.Kisit
    ''' <summary>Restriction profile of the user; the lists take no filter from it yet.</summary>
    Public Class Controls
        ''' <summary>
        ''' Stored as given, Nothing included, whereas Yetki.Controls turns a Nothing code into "".
        ''' </summary>
        Public ReadOnly KisitKod As String
        Private ReadOnly Cmd As SqlCommand

        Public Sub New(kisitKod As String, cmd As SqlCommand)
            Me.KisitKod = kisitKod
            Me.Cmd = cmd
        End Sub
    End Class
End Namespace
