Namespace Obredex.Data.Eta.Models

    ''' <summary>
    ''' Cash records: the card, the voucher header and its lines. Text properties start as "" so an
    ''' unset text field holds empty text rather than Nothing. Integer, Decimal and Date properties
    ''' start at their type defaults (0 and the default Date).
    ''' </summary>
    Public Class ModelKasaGrup

        ''' <summary>
        ''' One cash card, keyed by KASKOD. KASHARKASKOD on a line and KASFISKASKOD on a header hold
        ''' this code, and Mizan.Kasa writes this card's KASBAKIYE from the lines that carry it.
        ''' </summary>
        Public Class KASAKART
            Public Property KASKOD As String = ""
            Public Property KASADI As String = ""
            Public Property KASADI2 As String = ""
            Public Property KASADI3 As String = ""
            Public Property KASYETKILI As String = ""
            Public Property KASYETKILI2 As String = ""
            Public Property KASYETKILI3 As String = ""
            Public Property KASACIK1 As String = ""
            Public Property KASACIK2 As String = ""
            Public Property KASACIK3 As String = ""
            Public Property KASACIK4 As String = ""
            Public Property KASACIK5 As String = ""
            Public Property KASOZKOD1 As String = ""
            Public Property KASOZKOD2 As String = ""
            Public Property KASOZKOD3 As String = ""
            Public Property KASOZKOD4 As String = ""
            Public Property KASOZKOD5 As String = ""
            Public Property KASMUHKODU As String = ""
            Public Property KASSEVNO As Integer
            Public Property KASDOVKOD As String = ""
            Public Property KASDOVTUR As String = ""
            Public Property KASCALFLAG As Integer
            Public Property KASTERSBAK As Integer
            Public Property KASTARKONT As Integer
            Public Property KASENAZTUT As Decimal
            Public Property KASENFAZLATUT As Decimal
            Public Property KASSONTAHTAR As Date
            Public Property KASSONTEDTAR As Date
            Public Property KASONAYTAR As Date
        End Class

        ''' <summary>
        ''' One cash voucher header. Its lines travel with it in KASAHARLIST rather than in a column
        ''' of their own.
        ''' </summary>
        Public Class KASAFIS
            ''' <summary>
            ''' This is a list, not a value type or a string. A reflection-based column writer like
            ''' ManageMuhasebe.ModelYaz would skip it, so the lines have to be written separately
            ''' from the header.
            ''' </summary>
            Public Property KASAHARLIST As New List(Of ModelKasaGrup.KASAHAR)
            Public Property KASFISACIKLAMA1 As String = ""
            Public Property KASFISACIKLAMA2 As String = ""
            Public Property KASFISACIKLAMA3 As String = ""
            Public Property KASFISALACAKTOP As Decimal
            Public Property KASFISBORCTOP As Decimal
            Public Property KASFISDOVALACAKTOP As Decimal
            Public Property KASFISDOVBORCTOP As Decimal
            Public Property KASFISDOVKOD As String = ""
            Public Property KASFISDOVKUR As Decimal
            Public Property KASFISDOVTAR As Date
            Public Property KASFISDOVTUR As String = ""
            Public Property KASFISEVRAKNO1 As String = ""
            Public Property KASFISEVRAKNO2 As String = ""
            Public Property KASFISEVRAKNO3 As String = ""
            Public Property KASFISHAZKOD As String = ""
            Public Property KASFISHAZNOT As String = ""
            Public Property KASFISHAZTAR As Date
            Public Property KASFISISYKOD As String = ""
            ''' <summary>
            ''' GetEtaRefNo for module 38 takes the highest of the ETAREFNO counter,
            ''' MAX(KASFISREFNO) and MAX(KASFISKARREFNO) in KASAFIS, plus one. For example, counter
            ''' 120, header maximum 118 and counter-voucher maximum 125 give 126. Values stored here
            ''' therefore push the cash reference sequence upward.
            ''' </summary>
            Public Property KASFISKARREFNO As Integer
            Public Property KASFISKARTDOVTOP As Decimal
            Public Property KASFISKASADI As String = ""
            Public Property KASFISKASKARSIADI As String = ""
            Public Property KASFISKASKARSIKOD As String = ""
            Public Property KASFISKASKOD As String = ""
            Public Property KASFISKAYNAK As Integer
            Public Property KASFISKAYONC As Integer
            Public Property KASFISKONTKOD As String = ""
            Public Property KASFISKONTNOT As String = ""
            Public Property KASFISKONTTAR As Date
            Public Property KASFISMASMER As String = ""
            Public Property KASFISMUHREFNO As Integer
            Public Property KASFISONAYKOD As String = ""
            Public Property KASFISONAYNOT As String = ""
            Public Property KASFISONAYTAR As Date
            Public Property KASFISOZELFIS As Integer
            Public Property KASFISOZKOD1 As String = ""
            Public Property KASFISOZKOD2 As String = ""
            Public Property KASFISOZKOD3 As String = ""
            Public Property KASFISREFNO As Integer
            Public Property KASFISSEVNO As Integer
            Public Property KASFISTAR As Date
            Public Property KASFISTIPI As Integer
            Public Property KASFISTOPCARREFNO As Integer
            Public Property KASFISTOPREFNO As Integer
            Public Property KASFISTRNREFNO As Integer
            Public Property KASFISTRNTAR As Date
            Public Property KASFISTRNTIPI As Integer
        End Class

        ''' <summary>
        ''' One cash movement line. Mizan.Kasa rebuilds a cash code's balance rows only from these
        ''' lines, grouped by KASHARKASKOD, so a line stored under the wrong cash code moves its
        ''' amounts to that other card.
        ''' </summary>
        Public Class KASAHAR
            Public Property KASHARACIKLAMA As String = ""
            Public Property KASHARACIKLAMA1 As String = ""
            Public Property KASHARACIKLAMA2 As String = ""
            Public Property KASHARACIKLAMA3 As String = ""
            Public Property KASHARCARKOD As String = ""
            Public Property KASHARCARUNVAN As String = ""
            Public Property KASHARDISKOD As String = ""
            Public Property KASHARDISTIP As Integer
            ''' <summary>
            ''' An empty code keeps the line out of the per-currency rows (KASRAKTIP 2). The line
            ''' still counts in the local row (KASRAKTIP 1) and the line-count row (KASRAKTIP 3). A
            ''' non-empty code is grouped with all other lines of the same code.
            ''' </summary>
            Public Property KASHARDOVKOD As String = ""
            Public Property KASHARDOVKOD2 As String = ""
            Public Property KASHARDOVKUR As Decimal
            Public Property KASHARDOVKUR2 As Decimal
            Public Property KASHARDOVTUR As String = ""
            Public Property KASHARDOVTUR2 As String = ""
            Public Property KASHARDOVTUTAR As Decimal
            Public Property KASHARDOVTUTAR2 As Decimal
            Public Property KASHAREKCHAR1 As String = ""
            Public Property KASHAREKCHAR2 As String = ""
            Public Property KASHAREKDATE1 As Date
            Public Property KASHAREKDATE2 As Date
            Public Property KASHAREKDOVTUT1 As Decimal
            Public Property KASHAREKDOVTUT2 As Decimal
            Public Property KASHAREKINT1 As Integer
            Public Property KASHAREKINT2 As Integer
            Public Property KASHAREKMIK1 As Decimal
            Public Property KASHAREKMIK2 As Decimal
            Public Property KASHAREKORAN1 As Decimal
            Public Property KASHAREKORAN2 As Decimal
            Public Property KASHAREKTUT1 As Decimal
            Public Property KASHAREKTUT2 As Decimal
            Public Property KASHAREVRAKNO As String = ""
            Public Property KASHARGCFLAG As Integer
            Public Property KASHARISTIPKOD As String = ""
            Public Property KASHARISTIPNO As Integer
            Public Property KASHARKARREFNO As Integer
            Public Property KASHARKASADI As String = ""
            Public Property KASHARKASKARSIADI As String = ""
            Public Property KASHARKASKARSIKOD As String = ""
            ''' <summary>
            ''' This is the key by which Mizan.Kasa deletes and re-inserts a card's balance rows.
            ''' Mizan trims the code it is given, but compares it with this column as stored.
            ''' </summary>
            Public Property KASHARKASKOD As String = ""
            Public Property KASHARKASMUHKOD As String = ""
            Public Property KASHARKAYNAK As Integer
            Public Property KASHARKAYONC As Integer
            Public Property KASHARMAKFONMUHKOD As String = ""
            Public Property KASHARMAKFONTUTAR As Decimal
            Public Property KASHARMAKFONYUZ As Decimal
            Public Property KASHARMAKKDVMUHKOD As String = ""
            Public Property KASHARMAKKDVTUTAR As Decimal
            Public Property KASHARMAKKDVYUZ As Decimal
            Public Property KASHARMAKSTPMUHKOD As String = ""
            Public Property KASHARMAKSTPTUTAR As Decimal
            Public Property KASHARMAKSTPYUZ As Decimal
            Public Property KASHARMASMER As String = ""
            Public Property KASHARMUHADI As String = ""
            Public Property KASHARMUHKOD As String = ""
            Public Property KASHARMUHREFNO As Integer
            Public Property KASHARNETTUTAR As Decimal
            Public Property KASHARODEREFNO As Integer
            Public Property KASHARODESIRANO As Integer
            Public Property KASHAROZELFIS As Integer
            Public Property KASHAROZKOD As String = ""
            Public Property KASHARREFNO As Integer
            Public Property KASHARSIRANO As Integer
            Public Property KASHARTAR As Date
            Public Property KASHARTIPI As Integer
            Public Property KASHARTOPCARREFNO As Integer
            Public Property KASHARTOPREFNO As Integer
            ''' <summary>
            ''' Local-currency amount, summed into the KASRAKTIP 1 row whatever the line's currency.
            ''' Only that row feeds the card's KASBAKIYE, as debit minus credit.
            ''' </summary>
            Public Property KASHARTUTAR As Decimal
            Public Property KASHARVADETAR As Date
        End Class

    End Class

    ''' <summary>
    ''' Invoice header fields. FATFISKASREFNO and FATFISMUHREFNO are plain integer references with
    ''' no link to other records enforced here.
    ''' </summary>
    Public Class ModelFaturaGrup
        Public Class FATFIS
            Public Property FATFISCARKOD As String = ""
            Public Property FATFISCARUNVAN As String = ""
            Public Property FATFISDOVKOD As String = ""
            Public Property FATFISDOVKUR As Decimal
            Public Property FATFISDOVTAR As Date
            Public Property FATFISDOVTUR As String = ""
            Public Property FATFISEVRAKNO1 As String = ""
            Public Property FATFISEVRAKNO3 As String = ""
            Public Property FATFISGCFLAG As Integer
            Public Property FATFISGENDOVTOP As Decimal
            Public Property FATFISGENTOPLAM As Decimal
            Public Property FATFISHAZNOT As String = ""
            Public Property FATFISHAZTAR As Date
            Public Property FATFISISYKOD As String = ""
            Public Property FATFISKASREFNO As Integer
            Public Property FATFISKAYONC As Integer
            Public Property FATFISKONTKOD As String = ""
            Public Property FATFISKONTNOT As String = ""
            Public Property FATFISKONTTAR As Date
            Public Property FATFISMASMER As String = ""
            Public Property FATFISMUHREFNO As Integer
            Public Property FATFISONAYKOD As String = ""
            Public Property FATFISONAYNOT As String = ""
            Public Property FATFISONAYTAR As Date
            Public Property FATFISOZELFIS As Integer
            Public Property FATFISREFNO As Integer
            Public Property FATFISSEVNO As Integer
            Public Property FATFISTAR As Date
            Public Property FATFISTIPI As Integer
            Public Property FATFISTRNREFNO As Integer
            Public Property FATFISTRNTAR As Date
            Public Property FATFISTRNTIPI As Integer
        End Class
    End Class

    ''' <summary>
    ''' Ledger voucher header and lines, as written by ManageMuhasebe.InsertMuhasebeFis. Each
    ''' value-type or String property is inserted into the column of the same name, so a property
    ''' added here must also exist as a column in the table.
    ''' </summary>
    Public Class ModelMuhasebeGrup

        ''' <summary>
        ''' One ledger voucher header. InsertMuhasebeFis fills in its reference and number when they
        ''' are missing, then writes it before its lines.
        ''' </summary>
        Public Class MUHFIS
            Public Property MUHFISBASFLAG As Integer
            Public Property MUHFISBELTUR As Integer
            ''' <summary>
            ''' Voucher type number. When MUHFISNO is empty, InsertMuhasebeFis looks up MUHFTEVRAKNO
            ''' for this type as the number series. A type with no MUHFISTIP row yields series 0,
            ''' and if series 0 does not exist the number comes back as "".
            ''' </summary>
            Public Property MUHFISCINSI As Integer
            Public Property MUHFISHAZKOD As String = ""
            Public Property MUHFISHAZNOT As String = ""
            Public Property MUHFISHAZTAR As Date
            Public Property MUHFISISYKOD As String = ""
            Public Property MUHFISKAYITONC As Integer
            Public Property MUHFISKAYNAK As Integer
            Public Property MUHFISKONTKOD As String = ""
            Public Property MUHFISKONTNOT As String = ""
            Public Property MUHFISKONTTAR As Date
            Public Property MUHFISMASMER As String = ""
            Public Property MUHFISMATATEFLAG As Integer
            ''' <summary>
            ''' An empty value asks InsertMuhasebeFis for the next number of the type's series, such
            ''' as a prefix plus zero-padded digits. A non-empty value is written unchanged and does
            ''' not move the series counter.
            ''' </summary>
            Public Property MUHFISNO As String = ""
            Public Property MUHFISONAYKOD As String = ""
            Public Property MUHFISONAYNOT As String = ""
            Public Property MUHFISONAYTAR As Date
            Public Property MUHFISOZELFLAG As Integer
            Public Property MUHFISOZELKOD1 As String = ""
            Public Property MUHFISOZELKOD2 As String = ""
            Public Property MUHFISOZELKOD3 As String = ""
            ''' <summary>
            ''' 0 asks InsertMuhasebeFis for one above both the module 4 counter and
            ''' MAX(MUHFISREFNO). A supplied value is kept. Either way SetEtaRefNo then raises the
            ''' counter to it, never lowering it.
            ''' </summary>
            Public Property MUHFISREFNO As Integer
            Public Property MUHFISSAAT As String = ""
            Public Property MUHFISSEVNO As Integer
            Public Property MUHFISTAR As Date
            ''' <summary>
            ''' These lines are not a column. The insert skips this property, and InsertMuhasebeFis
            ''' writes each line after the header, in list order.
            ''' </summary>
            Public Property MUHHARLIST As New List(Of ModelMuhasebeGrup.MUHHAR)
        End Class

        ''' <summary>
        ''' One ledger movement line, tied to its header only through MUHHARREFNO. DeleteMuhasebeFis
        ''' removes lines by that value before removing the header.
        ''' </summary>
        Public Class MUHHAR
            Public Property MUHHARBATIPI As Integer
            Public Property MUHHARBELTUR As Integer
            Public Property MUHHARCINSI As Integer
            Public Property MUHHAREVRAKNO As String = ""
            Public Property MUHHAREVRAKTAR As Date
            Public Property MUHHARKAYITONC As Integer
            Public Property MUHHARKAYNAK As Integer
            Public Property MUHHARMASMER As String = ""
            Public Property MUHHARMATATEFLAG As Integer
            Public Property MUHHARMUHKOD As String = ""
            Public Property MUHHARNO As String = ""
            Public Property MUHHAROZELFLAG As Integer
            Public Property MUHHAROZELKOD As String = ""
            ''' <summary>
            ''' Any value set by the caller is overwritten with the header's MUHFISREFNO just before
            ''' the line is inserted.
            ''' </summary>
            Public Property MUHHARREFNO As Integer
            Public Property MUHHARSIRANO As Integer
            Public Property MUHHARTAR As Date
            Public Property MUHHARTUTAR As Decimal
        End Class

    End Class

    ''' <summary>
    ''' Voucher-type settings read by ManageFisTip, one class per settings part that
    ''' ManageFisTip.Parametre holds.
    ''' </summary>
    Public Class MdlFisTip

        ''' <summary>
        ''' Filled from the first KASFISTIP row whose KASFTNO matches, together with KasaGenel from
        ''' that same row.
        ''' </summary>
        Public Class Kasa
            Public Property KASFTNO As Integer
            Public Property KASFTKOD As String = ""
            Public Property KASFTEVRAKNO As Integer
            Public Property KASFTMUHFTNO As Integer
            Public Property KASFTCARFTNO As Integer
            Public Property KASFTKARFTNO As Integer
        End Class

        Public Class KasaGenel
            Public Property KASGENFTNO As Integer
            Public Property KASGENFTTIP As Integer
            Public Property KASGENFTKARSI As Integer
            Public Property KASGENFTCAR As Integer
            Public Property KASGENFTMUH As Integer
            Public Property KASGENFTKAYONC As Integer
            Public Property KASGENFTOZELFIS As Integer
        End Class

        ''' <summary>
        ''' Only the type number is held. InsertMuhasebeFis reads the number series MUHFTEVRAKNO
        ''' straight from MUHFISTIP instead of from here.
        ''' </summary>
        Public Class Muhasebe
            Public Property MUHFTNO As Integer
        End Class

        Public Class MuhasebeGenel
            Public Property MUHGENFTTIP As Integer
            Public Property MUHGENFTKAYONC As Integer
            Public Property MUHGENFTOZELFIS As Integer
        End Class

        ''' <summary>
        ''' Filled from the first CARFISTIP row whose CARFTNO matches, when ManageFisTip is built
        ''' for module 2.
        ''' </summary>
        Public Class Cari
            Public Property CARFTNO As Integer
            Public Property CARFTEVRAKNO As Integer
        End Class

        ''' <summary>
        ''' This class has no properties, and ManageFisTip's constructor does not fill it;
        ''' Parametre.CariGenel stays a new, empty instance.
        ''' </summary>
        Public Class CariGenel
        End Class

        Public Class Fatura
            Public Property FATFTKASFTNO As Integer
            Public Property FATFTACIKLAMA As String = ""
        End Class

        Public Class FaturaGenel
        End Class

    End Class

End Namespace
