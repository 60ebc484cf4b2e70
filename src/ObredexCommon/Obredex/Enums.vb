Namespace Obredex.Enums

    ''' <summary>Program modules. Concatenated into SQL and stored in tables as numbers (KASFISKAYNAK, SIRLOGMODUL, ...).</summary>
    Public Enum Moduller
        ''' <summary>
        ''' The numbers are stored data, so renumbering a member changes what existing rows and
        ''' built SQL mean. Several names share 37 and 38, but Convert.EnumToDatatable keeps one row
        ''' per value, so each of these numbers appears once in its list.
        ''' </summary>
        <EnumDescription.Aciklama("Cari")> CARI = 2
        <EnumDescription.Aciklama("Fatura")> FATURA = 3
        <EnumDescription.Aciklama("Muhasebe")> MUHASEBE = 4
        <EnumDescription.Aciklama("Kasa Kartı")> Kasa = 37
        KasaKartlar = 37
        <EnumDescription.Aciklama("Kasa")> KasaFis = 38
        KasaMnu = 38
        KASYONET = 38
        KasaHareketler = 38
    End Enum

    Public Enum modullerkodu
        ''' <summary>
        ''' Same number as Moduller.KasaFis.
        ''' </summary>
        KasaFis = 38
    End Enum

    Public Enum RefTip
        Asil = 0
    End Enum

    ''' <summary>Special-code slots: cash cards 1-5, voucher header 6-8, voucher lines 9.</summary>
    Public Enum Nesneler
        KasaHar = 9
    End Enum

    Namespace Design
        ''' <summary>Print-design owners.</summary>
        Public Enum Moduller
            ''' <summary>
            ''' Kasa and KasaFis match the numbers in Enums.Moduller; KasaFisListe's 39 has no
            ''' counterpart there.
            ''' </summary>
            Kasa = 37
            KasaFis = 38
            KasaFisListe = 39
        End Enum
    End Namespace

    Namespace Eta
        Public Enum GcflagMuh
            <EnumDescription.Aciklama("Borç")> Borc = 1
            <EnumDescription.Aciklama("Alacak")> Alacak = 2
        End Enum

        Public Enum SirlogKytTipi
            ''' <summary>
            ''' Without an Aciklama, EnumToDatatable shows the name with underscores turned into
            ''' spaces: Eski_Kayıt becomes "Eski Kayıt".
            ''' </summary>
            Kayıt = 1
            Eski_Kayıt = 2
        End Enum

        Public Enum SirlogKonu
            Ekleme = 1
            Silme = 2
        End Enum
    End Namespace

    Namespace Yetkiler
        Friend Class Yer
        End Class
    End Namespace

End Namespace

Namespace Obredex.EnumDescription
    ''' <summary>Display text of an enum member (NAME column of Convert.EnumToDatatable).</summary>
    <AttributeUsage(AttributeTargets.Field)>
    Friend Class AciklamaAttribute
        Inherits Attribute
        ''' <summary>
        ''' Convert.EnumToDatatable reads this through GetCustomAttribute; because the class is
        ''' Friend, only this assembly can apply it.
        ''' </summary>
        Public ReadOnly Metin As String
        Public Sub New(metin As String)
            Me.Metin = metin
        End Sub
    End Class
End Namespace
