' Writes cash-box cards, cash vouchers and their lines to the company tables and deletes them,
' through one SqlCommand whose connection the constructor opens and every method reuses.
' InsertKasaFis is the main path: under a module lock it resolves each voucher's type and the
' ledger and customer types that type names, and clears an existing voucher's old rows. It then
' writes a ledger voucher through ManageMuhasebe, the header and lines, a mirrored counter voucher
' for transfers, and customer vouchers through KasaToCari, and finally runs Mizan.Kasa for each
' box touched. FaturaToKasa turns an invoice's cash payment rows into one voucher.
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Nesneler
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data.Eta.Manage
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.EnumDescription
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelFaturaGrup

Namespace rObredex.Data.Eta.Manage
    ''' <summary>
    ''' Bound for its whole life to the command, master name and user code given to the constructor;
    ''' every statement below runs on that one command and its connection.
    ''' </summary>
    Public Class ManageKasa : Inherits ModelKasaGrup

        ''' <summary>
        ''' Shared by every method here and by the Genel, Mizan, Controls and Manage objects created
        ''' from it. Each statement replaces CommandText, and every method in this class removes the
        ''' parameters it added before it returns.
        ''' </summary>
        Dim Command As SqlCommand
        ''' <summary>
        ''' Passed on to each ManageFisTip lookup and to the ManageMuhasebe and ManageCari instances
        ''' that InsertKasaFis creates.
        ''' </summary>
        Dim MasterName As String
        ''' <summary>
        ''' User code written into the card log by InsertKasa and handed to ManageMuhasebe and
        ''' ManageCari; the voucher log in InsertKasaFis takes Islemler.KulKod instead.
        ''' </summary>
        Dim KulKod As String

        ''' <summary>
        ''' Used only by DeleteKasa, to report a card that cannot be removed because lines still use
        ''' its code.
        ''' </summary>
        Dim Msg As New Messages
        ''' <summary>
        ''' Turns dates and decimals into strings before they reach ExecuteTextParams, which binds
        ''' every value as a string.
        ''' </summary>
        Dim Con As New Obredex.Convert

        ''' <summary>
        ''' Precondition: the command must already carry a connection with a connection string. The
        ''' constructor opens it when needed and leaves it open for all later calls, since no method
        ''' here closes it.
        ''' </summary>
        Sub New(_Command As SqlCommand, _MasterName As String, _KulKod As String)
            MyBase.New()
            Command = _Command
            ' An empty connection string is rejected before any attempt to open, so the failure
            ' surfaces here and not on the first query.
            If Command.Connection.ConnectionString = "" Then Throw New Exception("Sql Connection String Özelliği Başlatılmamış ...")
            ' Open is called only when the state is not Open, so an instance can be built on a
            ' connection that is already open.
            If Command.Connection.State = ConnectionState.Open Then
            Else
                Command.Connection.Open()
            End If
            MasterName = _MasterName
            KulKod = _KulKod
        End Sub

        ''' <summary>
        ''' Saves each card as the card form does: the row is deleted and inserted again, then its
        ''' balances are rebuilt and its log row written.
        ''' </summary>
        Public Sub InsertKasa(_Kasa As List(Of KASAKART))
            ' Cards are written one by one; if a later card fails, the cards already written stay
            ' in place unless the caller rolls its transaction back.
            Try
                ' One Mizan and one Genel serve every card in the list, both working on the shared
                ' command.
                Dim Mzn As New Mizan(Command)
                Dim Genel As New Genel(Command)
                For Each Kart In _Kasa
                    ' Deleting first turns the insert into a full replace. For a code that already
                    ' existed, any KASAKART column not in the list below ends up at its database
                    ' default, and a code repeated in the list leaves only its last entry.
                    ExecuteTextParams("DELETE FROM KASAKART WHERE KASKOD=@P0", Kart.KASKOD)
                    ' Twenty-nine values fill @P0 to @P28 in column order; amounts and dates go
                    ' through Con first, everything else through CStr in ExecuteTextParams.
                    ExecuteTextParams("INSERT INTO KASAKART(KASKOD,KASADI,KASADI2,KASADI3,KASYETKILI,KASYETKILI2,KASYETKILI3,KASACIK1,KASACIK2,KASACIK3,KASACIK4," & vbCrLf &
                                    "KASACIK5,KASOZKOD1,KASOZKOD2,KASOZKOD3,KASOZKOD4,KASOZKOD5,KASMUHKODU,KASSEVNO,KASDOVKOD,KASDOVTUR,KASCALFLAG," & vbCrLf &
                                    "KASTERSBAK,KASTARKONT,KASENAZTUT,KASENFAZLATUT,KASSONTAHTAR,KASSONTEDTAR,KASONAYTAR) " & vbCrLf &
                                    "VALUES(@P0,@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15,@P16,@P17,@P18,@P19,@P20,@P21,@P22,@P23,@P24,@P25,@P26,@P27,@P28)",
                                    Kart.KASKOD, Kart.KASADI, Kart.KASADI2, Kart.KASADI3, Kart.KASYETKILI, Kart.KASYETKILI2, Kart.KASYETKILI3,
                                    Kart.KASACIK1, Kart.KASACIK2, Kart.KASACIK3, Kart.KASACIK4, Kart.KASACIK5,
                                    Kart.KASOZKOD1, Kart.KASOZKOD2, Kart.KASOZKOD3, Kart.KASOZKOD4, Kart.KASOZKOD5, Kart.KASMUHKODU,
                                    Kart.KASSEVNO, Kart.KASDOVKOD, Kart.KASDOVTUR, Kart.KASCALFLAG, Kart.KASTERSBAK, Kart.KASTARKONT,
                                    Con.DecimalToSting(Kart.KASENAZTUT), Con.DecimalToSting(Kart.KASENFAZLATUT),
                                    Con.DateToSting(Kart.KASSONTAHTAR), Con.DateToSting(Kart.KASSONTEDTAR), Con.DateToSting(Kart.KASONAYTAR))
                    Mzn.Kasa(Kart.KASKOD)
                    ' The log row names the card by its code with reference 0, since a card has no
                    ' voucher reference.
                    Genel.SetSirketLog(Obredex.Enums.Moduller.Kasa, KulKod, 0, Kart.KASKOD, SirlogKytTipi.Kayıt, SirlogKonu.Ekleme)
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Returns one IResult per voucher in list order, holding the refs finally stored. A
        ''' voucher with KASFISREFNO 0 is new and gets fresh refs; any other value replaces the
        ''' stored voucher with that ref, keeping the ref.
        ''' </summary>
        Public Function InsertKasaFis(_KasaFis As List(Of KASAFIS)) As List(Of IResult)
            Dim ManageFisTip As ManageFisTip
            Dim ModelFisTip_Kasa As MdlFisTip.Kasa
            Dim ModelFisTip_KasaGenel As MdlFisTip.KasaGenel
            Dim Genel As New Genel(Command)
            Dim Mzn = New Mizan(Command)
            ' Collects the cash-box codes of every voucher's old and new lines across the whole
            ' list; balances are rebuilt from it once, after the last voucher.
            Dim Dt_KasaHar As New DataTable()
            Dim da As New SqlDataAdapter
            Dim Results As New List(Of IResult)
            Try
                ' Taken before the first ref is read or any row is written.
                Genel.GetLockTable(Moduller.KasaFis, Command)

                Dim ModelFisTip_Muhasebe As MdlFisTip.Muhasebe
                Dim ModelFisTip_MuhasebeGenel As MdlFisTip.MuhasebeGenel
                Dim ModelFisTip_Cari As MdlFisTip.Cari
                Dim ModelFisTip_CariGenel As MdlFisTip.CariGenel
                ' Used only to vet the ledger code of the cash box.
                Dim Control As New Controls(Command)
                ' Each voucher is handled completely (old rows removed, new rows written, counters
                ' moved) before the next one starts.
                For Each _KasFis In _KasaFis
                    Dim KasFisRefNo = _KasFis.KASFISREFNO
                    ' A missing counter ref counts as 0.
                    Dim KasKarRefNo = If(IsNothing(_KasFis.KASFISKARREFNO), 0, _KasFis.KASFISKARREFNO)
                    Dim Kontrol As Boolean = False
                    ' Three lookups in order: the cash voucher type named by KASFISTIPI, then the
                    ' ledger type and the customer type that this cash type names, so the last two
                    ' depend on the first.
                    ManageFisTip = New ManageFisTip(Command, _KasFis.KASFISTIPI, Moduller.KasaFis, MasterName)
                    ModelFisTip_Kasa = ManageFisTip.ParamFisTip.Kasa
                    ModelFisTip_KasaGenel = ManageFisTip.ParamFisTip.KasaGenel

                    ManageFisTip = New ManageFisTip(Command, ModelFisTip_Kasa.KASFTMUHFTNO, Moduller.MUHASEBE, MasterName)
                    ModelFisTip_Muhasebe = ManageFisTip.ParamFisTip.Muhasebe
                    ModelFisTip_MuhasebeGenel = ManageFisTip.ParamFisTip.MuhasebeGenel

                    ManageFisTip = New ManageFisTip(Command, ModelFisTip_Kasa.KASFTCARFTNO, Moduller.CARI, MasterName)
                    ModelFisTip_Cari = ManageFisTip.ParamFisTip.Cari
                    ModelFisTip_CariGenel = ManageFisTip.ParamFisTip.CariGenel


                    ' Type settings that steer the rest: KASGENFTKARSI 1 makes the voucher a
                    ' transfer with a counter voucher, and KASGENFTMUH and KASGENFTCAR set to 1
                    ' switch ledger and customer postings on.
                    Dim VarsayılanKarsıDevir As Integer = ModelFisTip_KasaGenel.KASGENFTKARSI
                    Dim VarsayılanFisOzelFlag As Integer = ModelFisTip_KasaGenel.KASGENFTOZELFIS
                    Dim VarsayılanEtaEvrNo As String = _KasFis.KASFISEVRAKNO1.Trim
                    Dim VarsayılanEvrTarih As String = Con.DateToSting(_KasFis.KASFISTAR)
                    Dim VarsCariCommit As Integer = ModelFisTip_KasaGenel.KASGENFTCAR
                    Dim VarsMuhCommit As Integer = ModelFisTip_KasaGenel.KASGENFTMUH
                    Dim VarsCariFisTip As Integer = ModelFisTip_Kasa.KASFTCARFTNO
                    Dim VarsMuhFisTip As Integer = ModelFisTip_Kasa.KASFTMUHFTNO
                    ' Start from the refs passed in; for an existing voucher they are replaced
                    ' below by the stored ones.
                    Dim VarsMuhRefNo As Integer = _KasFis.KASFISMUHREFNO
                    Dim VarsTopCarRef As Integer = _KasFis.KASFISTOPCARREFNO
                    Dim ManageMuhasebe As New ManageMuhasebe(Command, MasterName, KulKod)
                    Dim ManageCari As New ManageCari(Command, MasterName, KulKod)
                    Dim A_MuhFis As New List(Of ModelMuhasebeGrup.MUHFIS)
                    Dim A_MuhHar As New List(Of ModelMuhasebeGrup.MUHHAR)

                    ' Source and user number are normalised to integers, and 0 in either falls
                    ' back to the cash voucher module and KulSevNo.
                    _KasFis.KASFISKAYNAK = Con.StringToInteger(_KasFis.KASFISKAYNAK)
                    _KasFis.KASFISSEVNO = Con.StringToInteger(_KasFis.KASFISSEVNO)

                    If _KasFis.KASFISKAYNAK = 0 Then _KasFis.KASFISKAYNAK = Moduller.KasaFis
                    If _KasFis.KASFISSEVNO = 0 Then _KasFis.KASFISSEVNO = KulSevNo

                    ' An empty document number is drawn from the numbering series that the cash
                    ' type names.
                    If _KasFis.KASFISEVRAKNO1 = "" Then
                        _KasFis.KASFISEVRAKNO1 = Genel.GetEtaEvrakNo(Moduller.KasaFis, ModelFisTip_Kasa.KASFTEVRAKNO)
                        VarsayılanEtaEvrNo = _KasFis.KASFISEVRAKNO1
                    End If

                    ' The record and special flags always come from the type, whatever the caller
                    ' sent.
                    _KasFis.KASFISKAYONC = ModelFisTip_KasaGenel.KASGENFTKAYONC
                    _KasFis.KASFISOZELFIS = ModelFisTip_KasaGenel.KASGENFTOZELFIS

                    ' New voucher: the ref comes from the module counter, and for a transfer the
                    ' counter voucher takes the next number. Example: GetEtaRefNo gives 500, so
                    ' the voucher is 500 and its counter 501, and at the end 501 is stored as the
                    ' last used ref.
                    If KasFisRefNo = 0 Then
                        KasFisRefNo = Genel.GetEtaRefNo(Moduller.KasaFis, Command)
                        _KasFis.KASFISREFNO = KasFisRefNo
                        If VarsayılanKarsıDevir = 1 Then
                            KasKarRefNo = KasFisRefNo + 1
                            _KasFis.KASFISKARREFNO = KasKarRefNo
                        End If
                        Kontrol = False
                    Else
                        ' Existing voucher: its refs are kept, and its old ledger voucher,
                        ' customer vouchers, header and lines are removed before everything is
                        ' written again.
                        Kontrol = True
                        ' Stored ledger and top customer refs win over those passed in, so the old
                        ' linked vouchers are found even when the caller sends zeros.
                        Command.CommandText = "select top 1 * from KASAFIS WITH(NOLOCK) WHERE KASFISREFNO='" & KasFisRefNo & "'"
                        Dim sr As SqlDataReader = Command.ExecuteReader
                        If sr.Read = True Then
                            VarsMuhRefNo = sr("KASFISMUHREFNO").ToString.Trim 'Muhasebe Ref
                            VarsTopCarRef = sr("KASFISTOPCARREFNO").ToString.Trim 'Cari RefNo Top
                            ' The reader is closed on both branches because the same command and
                            ' connection run the next statement, which an open reader would block.
                            sr.Close()
                        Else
                            sr.Close()
                        End If
                        ' The ledger ref is kept after its voucher is deleted, so the new ledger
                        ' voucher is written under the same ref; the customer top ref is cleared,
                        ' because new customer vouchers get a fresh one.
                        If VarsMuhRefNo <> 0 Then ManageMuhasebe.DeleteMuhasebeFis(VarsMuhRefNo)
                        If VarsTopCarRef <> 0 Then ManageCari.DeleteCariTopRefFis(VarsTopCarRef) : VarsTopCarRef = 0
                        ' Box codes of the old lines, for both the voucher and its counter, are
                        ' gathered before the delete, so a box that loses all its lines still has
                        ' its balance rebuilt.
                        Command.CommandText = "select KASHARKASKOD from KASAHAR WHERE KASHARREFNO IN ('" & KasFisRefNo & "','" & KasKarRefNo & "') group by KASHARKASKOD"
                        da.SelectCommand = Command
                        da.Fill(Dt_KasaHar)
                        ' False defers the balance rebuild to the single pass at the end.
                        DeleteKasaFis(KasFisRefNo, False)
                        If VarsayılanKarsıDevir = 1 Then DeleteKasaFis(KasKarRefNo, False)
                    End If
                    ' Line number, debit and credit totals in local and foreign currency, and the
                    ' count of lines that should produce customer vouchers.
                    Dim g_Sira = 1
                    Dim g_BorcTop As Decimal = 0
                    Dim g_AlacakTop As Decimal = 0
                    Dim g_DovBorcTop As Decimal = 0
                    Dim g_DovAlacakTop As Decimal = 0
                    Dim g_CariHarCount As Integer = 0

                    ' An empty line list still saves the header, with all totals 0 and no ledger
                    ' voucher (ledger reference 0; a changed voucher's old one was deleted above).
                    If _KasFis.KASAHARLIST.Count = 0 Then
                        VarsMuhRefNo = 0
                    Else
                        Dim g_ActiveKasaKod As String = ""
                        Dim g_ActiveKasaMuhKod As String = ""
                        For Each KasaHar As KASAHAR In _KasFis.KASAHARLIST
                            ' Only flag 1 adds to debit and flag 2 to credit, so a line with any
                            ' other flag counts in neither. Example: lines (1, 100), (2, 40), (1,
                            ' 10) give debit 110 and credit 40.
                            If KasaHar.KASHARGCFLAG = 1 Then g_BorcTop += KasaHar.KASHARTUTAR : g_DovBorcTop += KasaHar.KASHARDOVTUTAR 'Borçtaysa toplam ara tvm için
                            If KasaHar.KASHARGCFLAG = 2 Then g_AlacakTop += KasaHar.KASHARTUTAR : g_DovAlacakTop += KasaHar.KASHARDOVTUTAR 'Alacaktaysa toplam için
                            ' Line numbers run 1, 2, 3 in list order; InsertKasaHareket numbers
                            ' them the same way when writing.
                            KasaHar.KASHARSIRANO = g_Sira

                            ' Empty line fields are filled from the header: cash box, cost centre
                            ' and document number always, the counter box only when the type is a
                            ' transfer.
                            If KasaHar.KASHARKASKOD = "" Then KasaHar.KASHARKASKOD = _KasFis.KASFISKASKOD : KasaHar.KASHARKASADI = _KasFis.KASFISKASADI
                            If KasaHar.KASHARKASKARSIKOD = "" And ModelFisTip_KasaGenel.KASGENFTKARSI = 1 Then KasaHar.KASHARKASKARSIKOD = _KasFis.KASFISKASKARSIKOD : KasaHar.KASHARKASKARSIADI = _KasFis.KASFISKASKARSIADI 'Varsayılan Karsı HesapKodu
                            If KasaHar.KASHARMASMER = "" Then KasaHar.KASHARMASMER = _KasFis.KASFISMASMER
                            If KasaHar.KASHAREVRAKNO = "" Then KasaHar.KASHAREVRAKNO = _KasFis.KASFISEVRAKNO1

                            ' Ledger and customer postings are made only for vouchers whose source
                            ' is the cash voucher module, which includes every voucher that came
                            ' in with source 0.
                            If _KasFis.KASFISKAYNAK = Moduller.KasaFis Then
                                ' None of the three conditions depends on the line, so either
                                ' every line goes through ledger handling or none does.
                                If VarsMuhCommit = 1 And VarsMuhFisTip <> 0 And Config(0).MdlMuhasebe Then
                                    ' Reserved at the first line that needs it and shared by every
                                    ' ledger row of this voucher; on a changed voucher it is
                                    ' already set and is reused.
                                    If VarsMuhRefNo = 0 Then VarsMuhRefNo = Genel.GetEtaRefNo(Moduller.MUHASEBE, Command) : _KasFis.KASFISMUHREFNO = VarsMuhRefNo
                                    ' The KASAKART lookup runs only when this line's cash code
                                    ' differs from the last code looked up and the line carries no
                                    ' ledger code of its own; following lines of that box take the
                                    ' account already looked up.
                                    If KasaHar.KASHARKASKOD <> g_ActiveKasaKod And KasaHar.KASHARKASMUHKOD = "" Then
                                        g_ActiveKasaKod = KasaHar.KASHARKASKOD
                                        Command.CommandText = "DECLARE @MUHKOD AS VARCHAR(40)" & vbCrLf &
                                                             "SET @MUHKOD=ISNULL((SELECT KASMUHKODU FROM KASAKART  WHERE KASKOD=@KASKOD),'')" & vbCrLf &
                                                             "SELECT @MUHKOD AS MUHKOD"
                                        ' A Nothing code is bound as an empty string, and a code
                                        ' with no card yields an empty ledger code through the
                                        ' ISNULL.
                                        Command.Parameters.AddWithValue("@KASKOD", If(g_ActiveKasaKod, ""))
                                        Try
                                            KasaHar.KASHARKASMUHKOD = Command.ExecuteScalar.ToString
                                        Finally
                                            ' Removed even if the query fails, so the parameter
                                            ' does not ride along on later statements of the
                                            ' shared command.
                                            Command.Parameters.RemoveAt("@KASKOD")
                                        End Try
                                        g_ActiveKasaMuhKod = KasaHar.KASHARKASMUHKOD
                                        ' If the ledger code is rejected, the function returns
                                        ' Nothing at once (Finally still releases the lock). Vouchers
                                        ' already handled in this call stay written until the caller
                                        ' rolls back, and the rest of the list is not processed.
                                        If Control.Muhasebe(KasaHar.KASHARKASMUHKOD) Then Else Exit Function
                                    ElseIf KasaHar.KASHARKASMUHKOD = "" Then
                                        ' g_ActiveKasaMuhKod changes only on a lookup, so a line
                                        ' that brings its own code does not pass that code on to
                                        ' later lines.
                                        KasaHar.KASHARKASMUHKOD = g_ActiveKasaMuhKod
                                    End If
                                    ' The document type depends on the line's ISTIPNO, so it is
                                    ' looked up per line.
                                    Dim BelgeTurNo = ManageMuhasebe.BelgeTur(KasaHar.KASHARISTIPNO, ModelFisTip_KasaGenel.KASGENFTNO, Moduller.KasaFis)
                                    'Muhasebe Kasa İşlemi
                                    If KasaHar.KASHARMUHKOD <> "" Then
                                        Dim DogruSatır As ModelMuhasebeGrup.MUHHAR = New ModelMuhasebeGrup.MUHHAR
                                        DogruSatır.MUHHARBATIPI = KasaHar.KASHARGCFLAG : DogruSatır.MUHHARCINSI = ModelFisTip_Muhasebe.MUHFTNO : DogruSatır.MUHHARSIRANO = g_Sira : DogruSatır.MUHHARMASMER = KasaHar.KASHARMASMER : DogruSatır.MUHHAREVRAKNO = KasaHar.KASHAREVRAKNO : DogruSatır.MUHHAREVRAKTAR = _KasFis.KASFISTAR : DogruSatır.MUHHARKAYNAK = _KasFis.KASFISKAYNAK : DogruSatır.MUHHARKAYITONC = ModelFisTip_MuhasebeGenel.MUHGENFTKAYONC : DogruSatır.MUHHAROZELFLAG = ModelFisTip_MuhasebeGenel.MUHGENFTOZELFIS : DogruSatır.MUHHARNO = _KasFis.KASFISEVRAKNO1 : DogruSatır.MUHHARTUTAR = KasaHar.KASHARTUTAR : DogruSatır.MUHHAROZELKOD = KasaHar.KASHAROZKOD : DogruSatır.MUHHARMUHKOD = KasaHar.KASHARKASMUHKOD : DogruSatır.MUHHARTAR = _KasFis.KASFISTAR : DogruSatır.MUHHARREFNO = VarsMuhRefNo : DogruSatır.MUHHARBELTUR = BelgeTurNo : DogruSatır.MUHHARMATATEFLAG = ModelFisTip_KasaGenel.KASGENFTTIP
                                        A_MuhHar.Add(DogruSatır)

                                        Dim KarsıSatır As ModelMuhasebeGrup.MUHHAR = New ModelMuhasebeGrup.MUHHAR
                                        ' The side is swapped: 1 becomes 2 and any other flag
                                        ' becomes 1.
                                        KarsıSatır.MUHHARBATIPI = If(KasaHar.KASHARGCFLAG = 1, 2, 1) : KarsıSatır.MUHHARCINSI = ModelFisTip_Muhasebe.MUHFTNO : KarsıSatır.MUHHARSIRANO = g_Sira : KarsıSatır.MUHHARMASMER = KasaHar.KASHARMASMER : KarsıSatır.MUHHAREVRAKNO = KasaHar.KASHAREVRAKNO : KarsıSatır.MUHHAREVRAKTAR = _KasFis.KASFISTAR : KarsıSatır.MUHHARKAYNAK = _KasFis.KASFISKAYNAK : KarsıSatır.MUHHARKAYITONC = ModelFisTip_MuhasebeGenel.MUHGENFTKAYONC : KarsıSatır.MUHHAROZELFLAG = ModelFisTip_MuhasebeGenel.MUHGENFTOZELFIS : KarsıSatır.MUHHARNO = _KasFis.KASFISEVRAKNO1 : KarsıSatır.MUHHARTUTAR = KasaHar.KASHARTUTAR : KarsıSatır.MUHHAROZELKOD = KasaHar.KASHAROZKOD : KarsıSatır.MUHHARMUHKOD = KasaHar.KASHARMUHKOD : KarsıSatır.MUHHARTAR = _KasFis.KASFISTAR : KarsıSatır.MUHHARREFNO = VarsMuhRefNo : KarsıSatır.MUHHARBELTUR = BelgeTurNo : KarsıSatır.MUHHARMATATEFLAG = ModelFisTip_KasaGenel.KASGENFTTIP
                                        A_MuhHar.Add(KarsıSatır)
                                    End If

                                Else
                                    ' With ledger posting off, the header is written with ledger
                                    ' ref 0.
                                    VarsMuhRefNo = 0
                                End If

                                ' Counts lines that name a customer; customer vouchers are made
                                ' only if this count ends above 0.
                                If VarsCariCommit = 1 And VarsCariFisTip <> 0 And Config(0).MdlCari And KasaHar.KASHARCARKOD <> "" Then g_CariHarCount += 1

                            End If
                            ' Advances for every line, including those without ledger rows, so
                            ' each ledger row carries its cash line's number.
                            g_Sira += 1
                        Next

                        ' One ledger header carries every ledger row of this cash voucher and
                        ' copies the approval, control, special-code and user fields from the cash
                        ' header.
                        Dim g_MuhRef As New ModelMuhasebeGrup.MUHFIS
                        If A_MuhHar.Count <> 0 Then
                            ' ISTIPNO 0 asks BelgeTur for the header's document type instead of a
                            ' line's.
                            g_MuhRef.MUHFISBELTUR = ManageMuhasebe.BelgeTur(0, ModelFisTip_KasaGenel.KASGENFTNO, Moduller.KasaFis)
                            g_MuhRef.MUHFISCINSI = VarsMuhFisTip : g_MuhRef.MUHFISHAZKOD = _KasFis.KASFISHAZKOD : g_MuhRef.MUHFISKONTKOD = _KasFis.KASFISKONTKOD : g_MuhRef.MUHFISHAZNOT = _KasFis.KASFISHAZNOT : g_MuhRef.MUHFISHAZTAR = _KasFis.KASFISHAZTAR : g_MuhRef.MUHFISKONTTAR = _KasFis.KASFISKONTTAR : g_MuhRef.MUHFISONAYNOT = _KasFis.KASFISONAYNOT
                            g_MuhRef.MUHFISISYKOD = _KasFis.KASFISISYKOD : g_MuhRef.MUHFISKAYNAK = _KasFis.KASFISKAYNAK : g_MuhRef.MUHFISOZELKOD1 = _KasFis.KASFISOZKOD1 : g_MuhRef.MUHFISOZELKOD2 = _KasFis.KASFISOZKOD2 : g_MuhRef.MUHFISOZELKOD3 = _KasFis.KASFISOZKOD3
                            g_MuhRef.MUHFISBASFLAG = 0 : g_MuhRef.MUHFISREFNO = VarsMuhRefNo : g_MuhRef.MUHFISKAYITONC = ModelFisTip_MuhasebeGenel.MUHGENFTKAYONC : g_MuhRef.MUHFISMASMER = _KasFis.KASFISMASMER : g_MuhRef.MUHFISSEVNO = _KasFis.KASFISSEVNO
                            g_MuhRef.MUHHARLIST = A_MuhHar : g_MuhRef.MUHFISKONTNOT = _KasFis.KASFISKONTNOT : g_MuhRef.MUHFISONAYKOD = _KasFis.KASFISONAYKOD : g_MuhRef.MUHFISNO = "" : g_MuhRef.MUHFISTAR = _KasFis.KASFISTAR
                            g_MuhRef.MUHFISMATATEFLAG = ModelFisTip_MuhasebeGenel.MUHGENFTTIP : g_MuhRef.MUHFISONAYTAR = _KasFis.KASFISONAYTAR : g_MuhRef.MUHFISSAAT = Now.ToString("HH:mm") : g_MuhRef.MUHFISOZELFLAG = ModelFisTip_MuhasebeGenel.MUHGENFTOZELFIS
                            A_MuhFis.Add(g_MuhRef)

                            ' The list holds this single header, so the first result's RefNo is
                            ' the ledger ref written to the cash header.
                            VarsMuhRefNo = ManageMuhasebe.InsertMuhasebeFis(A_MuhFis).Item(0).RefNo
                        Else
                            ' No ledger line: the reserved ledger ref is not kept (it would name the next voucher's).
                            VarsMuhRefNo = 0 : _KasFis.KASFISMUHREFNO = 0
                        End If
                    End If


                    ' The header totals are the sums computed above, not the values passed in.
                    _KasFis.KASFISBORCTOP = g_BorcTop : _KasFis.KASFISDOVBORCTOP = g_DovBorcTop : _KasFis.KASFISALACAKTOP = g_AlacakTop : _KasFis.KASFISDOVALACAKTOP = g_DovAlacakTop
                    If VarsMuhCommit = 1 And VarsMuhFisTip <> 0 And A_MuhHar.Count > 0 Then A_MuhFis.Add(New ModelMuhasebeGrup.MUHFIS With {.MUHHARLIST = A_MuhHar})

                    ' The header is written with 48 values, @P0 to @P47. Type number, record and
                    ' special flags and the debit/credit flag come from the type; the top customer
                    ' ref is the incoming value for now and is overwritten below.
                    ExecuteTextParams("INSERT INTO " & SirketName & "..KASAFIS(KASFISTAR,KASFISREFNO,KASFISTIPI,KASFISKAYONC,KASFISOZELFIS," & vbCrLf &
                                        "KASFISKAYNAK,KASFISGCFLAG,KASFISKARREFNO,KASFISMUHREFNO,KASFISKASKOD,KASFISKASADI,KASFISKASKARSIKOD,KASFISKASKARSIADI,KASFISOZKOD1," & vbCrLf &
                                        "KASFISOZKOD2,KASFISOZKOD3,KASFISACIKLAMA1,KASFISACIKLAMA2,KASFISACIKLAMA3,KASFISEVRAKNO1,KASFISEVRAKNO2,KASFISEVRAKNO3,KASFISDOVTAR," & vbCrLf &
                                        "KASFISBORCTOP,KASFISALACAKTOP,KASFISDOVBORCTOP,KASFISDOVALACAKTOP,KASFISHAZKOD,KASFISHAZTAR,KASFISHAZNOT,KASFISKONTKOD,KASFISKONTTAR," & vbCrLf &
                                        "KASFISKONTNOT,KASFISONAYKOD,KASFISONAYTAR,KASFISONAYNOT,KASFISMASMER,KASFISTOPCARREFNO,KASFISTOPREFNO,KASFISSEVNO,KASFISISYKOD,KASFISDOVKOD," & vbCrLf &
                                        "KASFISDOVTUR,KASFISDOVKUR,KASFISKARTDOVTOP,KASFISTRNTAR,KASFISTRNREFNO,KASFISTRNTIPI) " & vbCrLf &
                                        "VALUES(@P0,@P1,@P2,@P3," & vbCrLf &
                                        "@P4,@P5,@P6,@P7,@P8," & vbCrLf &
                                        "@P9,@P10,@P11,@P12,@P13," & vbCrLf &
                                        "@P14,@P15,@P16,@P17,@P18," & vbCrLf &
                                        "@P19,@P20,@P21,@P22," & vbCrLf &
                                        "@P23,@P24,@P25," & vbCrLf &
                                        "@P26,@P27,@P28,@P29," & vbCrLf &
                                        "@P30,@P31,@P32,@P33," & vbCrLf &
                                        "@P34,@P35,@P36,@P37," & vbCrLf &
                                        "@P38,@P39,@P40,@P41,@P42," & vbCrLf &
                                        "@P43,@P44,@P45," & vbCrLf &
                                        "@P46,@P47)",
                                        Con.DateToSting(_KasFis.KASFISTAR), KasFisRefNo, ModelFisTip_Kasa.KASFTNO, ModelFisTip_KasaGenel.KASGENFTKAYONC,
                                        ModelFisTip_KasaGenel.KASGENFTOZELFIS, _KasFis.KASFISKAYNAK, ModelFisTip_KasaGenel.KASGENFTTIP, KasKarRefNo, VarsMuhRefNo,
                                        _KasFis.KASFISKASKOD, _KasFis.KASFISKASADI, _KasFis.KASFISKASKARSIKOD, _KasFis.KASFISKASKARSIADI, _KasFis.KASFISOZKOD1,
                                        _KasFis.KASFISOZKOD2, _KasFis.KASFISOZKOD3, _KasFis.KASFISACIKLAMA1, _KasFis.KASFISACIKLAMA2, _KasFis.KASFISACIKLAMA3,
                                        _KasFis.KASFISEVRAKNO1, _KasFis.KASFISEVRAKNO2, _KasFis.KASFISEVRAKNO3, Con.DateToSting(_KasFis.KASFISDOVTAR),
                                        Con.DecimalToSting(_KasFis.KASFISBORCTOP), Con.DecimalToSting(_KasFis.KASFISALACAKTOP), Con.DecimalToSting(_KasFis.KASFISDOVBORCTOP),
                                        Con.DecimalToSting(_KasFis.KASFISDOVALACAKTOP), _KasFis.KASFISHAZKOD, Con.DateToSting(_KasFis.KASFISHAZTAR), _KasFis.KASFISHAZNOT,
                                        _KasFis.KASFISKONTKOD, Con.DateToSting(_KasFis.KASFISKONTTAR), _KasFis.KASFISKONTNOT, _KasFis.KASFISONAYKOD,
                                        Con.DateToSting(_KasFis.KASFISONAYTAR), _KasFis.KASFISONAYNOT, _KasFis.KASFISMASMER, _KasFis.KASFISTOPCARREFNO,
                                        _KasFis.KASFISTOPREFNO, _KasFis.KASFISSEVNO, _KasFis.KASFISISYKOD, _KasFis.KASFISDOVKOD, _KasFis.KASFISDOVTUR,
                                        Con.DecimalToSting(_KasFis.KASFISDOVKUR), Con.DecimalToSting(_KasFis.KASFISKARTDOVTOP), Con.DateToSting(_KasFis.KASFISTRNTAR),
                                        _KasFis.KASFISTRNREFNO, _KasFis.KASFISTRNTIPI) 'KASA Fisleri
                    ' Lines are written after the header and copy its date, ref, type, flags,
                    ' source and ledger ref from _KasFis, so those fields must be final by this
                    ' point.
                    InsertKasaHareket(_KasFis)
                    ' A transfer also writes its counter voucher under the reserved counter ref.
                    If VarsayılanKarsıDevir = 1 Then KarsiFisYaz(KasFisRefNo, KasKarRefNo)
                    ' Customer vouchers are made only for non-transfer vouchers with customer
                    ' posting on and at least one customer line.
                    If VarsCariCommit = 1 And VarsCariFisTip <> 0 And g_CariHarCount > 0 And VarsayılanKarsıDevir <> 1 Then
                        ' Customer vouchers under a top reference passed in with a new voucher are
                        ' removed before new ones are generated (a changed voucher's went above).
                        If VarsTopCarRef <> 0 Then
                            Command.CommandText = "DELETE FROM CARFIS " & vbCrLf &
                                        "WHERE CARFISREFNO IN (SELECT CARHARREFNO FROM CARHAR WHERE CARHARTOPREFNO='" & VarsTopCarRef & "')" & vbCrLf &
                                        "DELETE FROM CARHAR WHERE CARHARTOPREFNO='" & VarsTopCarRef & "'"
                            Command.ExecuteNonQuery()
                        End If
                        VarsTopCarRef = Genel.GetEtaRefNo(Moduller.CARI, Command)
                        ' Each distinct customer gets its own voucher, numbered upward from the
                        ' reserved top ref. Example: top ref 700 and two distinct customer codes
                        ' give customer vouchers 700 and 701, and all their lines carry top ref
                        ' 700.
                        KasaToCari(KasFisRefNo, VarsTopCarRef, ModelFisTip_Cari.CARFTNO, ModelFisTip_Cari.CARFTEVRAKNO)
                        ' The customer counter records the highest reference just written, one below the next free one.
                        Genel.SetEtaRefNo(Moduller.CARI, Genel.GetEtaRefNo(Moduller.CARI, Command) - 1)
                        _KasFis.KASFISTOPCARREFNO = VarsTopCarRef
                    End If

                    ' Box codes of the new lines, on both the voucher and its counter, join the
                    ' list so new and receiving boxes are rebuilt too; a code listed twice is
                    ' rebuilt twice.
                    Command.CommandText = "select KASHARKASKOD from KASAHAR WHERE KASHARREFNO IN ('" & KasFisRefNo & "','" & KasKarRefNo & "') GROUP BY KASHARKASKOD"
                    da.SelectCommand = Command
                    da.Fill(Dt_KasaHar)

                    ' Overwrites the incoming value written with the header; for a changed voucher
                    ' that no longer makes customer vouchers this becomes 0.
                    Command.CommandText = "UPDATE KASAFIS SET KASFISTOPCARREFNO='" & VarsTopCarRef & "' WHERE KASFISREFNO='" & KasFisRefNo & "'"
                    Command.ExecuteNonQuery()

                    ' MuhRefNo is 0 when no ledger voucher was written.
                    Results.Add(New IResult With {.RefNo = KasFisRefNo, .EvrakNo = _KasFis.KASFISEVRAKNO1, .KarRefNo = KasKarRefNo, .MuhRefNo = VarsMuhRefNo, .CarRefNo = VarsTopCarRef})
                    ' Only new vouchers move the counter, to the highest ref they used: the
                    ' counter ref for a transfer, otherwise the voucher ref.
                    If Kontrol = False Then Genel.SetEtaRefNo(Moduller.KasaFis, If(VarsayılanKarsıDevir = 1, KasKarRefNo, KasFisRefNo))
                    Genel.SetSirketLog(Moduller.KasaFis, Islemler.KulKod, KasFisRefNo, "", SirlogKytTipi.Kayıt, SirlogKonu.Ekleme)
                Next

                ' Runs once per collected code, after all vouchers are written.
                For i = 0 To Dt_KasaHar.Rows.Count - 1
                    Mzn.Kasa(Dt_KasaHar(i).Item(0).ToString.Trim)
                Next
                Return Results
            Catch ex As Exception
                Throw ex
            Finally
                ' The lock is released on every exit: success, a rejected ledger code or an error.
                Genel.SetLockTable(Moduller.KasaFis, Command)
            End Try

        End Function

        ''' <summary>
        ''' Writes every line of the voucher as a KASAHAR row in list order, numbered from 1; header
        ''' values come from the voucher and line values from each line. An empty list writes
        ''' nothing.
        ''' </summary>
        Private Sub InsertKasaHareket(_KasaFis As KASAFIS)
            Try
                Dim i = 1

                For Each _KasaHar In _KasaFis.KASAHARLIST
                    _KasaHar.KASHARSIRANO = i
                    ' Sixty-seven values fill @P0 to @P66 in column order; KASHARMUHREFNO is taken
                    ' from the header's KASFISMUHREFNO, not from the line.
                    ExecuteTextParams("INSERT INTO " & SirketName & "..KASAHAR(KASHARTAR,KASHARREFNO,KASHARTIPI,KASHARKAYONC," & vbCrLf &
                                    "KASHAROZELFIS,KASHARKAYNAK,KASHARGCFLAG,KASHARKARREFNO,KASHARMUHREFNO,KASHARKASKOD,KASHARKASADI,KASHARKASKARSIKOD," & vbCrLf &
                                    "KASHARKASKARSIADI,KASHARSIRANO,KASHARISTIPNO,KASHARISTIPKOD,KASHARCARKOD,KASHARCARUNVAN,KASHARMUHKOD,KASHARMUHADI,KASHAREVRAKNO," & vbCrLf &
                                    "KASHARACIKLAMA,KASHARTUTAR,KASHARDOVKOD,KASHARDOVTUR,KASHARDOVTUTAR,KASHARDOVKOD2,KASHARDOVTUR2,KASHARDOVTUTAR2,KASHAROZKOD," & vbCrLf &
                                    "KASHARACIKLAMA1,KASHARACIKLAMA2,KASHARACIKLAMA3,KASHARMASMER,KASHARMAKKDVYUZ,KASHARMAKKDVTUTAR,KASHARMAKKDVMUHKOD,KASHARMAKSTPYUZ," & vbCrLf &
                                    "KASHARMAKSTPTUTAR,KASHARMAKSTPMUHKOD,KASHARMAKFONYUZ,KASHARMAKFONTUTAR,KASHARMAKFONMUHKOD,KASHARTOPCARREFNO,KASHARTOPREFNO,KASHARNETTUTAR," & vbCrLf &
                                    "KASHAREKCHAR1,KASHAREKCHAR2,KASHAREKINT1,KASHAREKINT2,KASHAREKDATE1,KASHAREKDATE2,KASHAREKTUT1,KASHAREKTUT2,KASHAREKMIK1,KASHAREKMIK2,KASHAREKDOVTUT1," & vbCrLf &
                                    "KASHAREKDOVTUT2,KASHAREKORAN1,KASHAREKORAN2,KASHARDOVKUR,KASHARDOVKUR2,KASHARVADETAR,KASHARODEREFNO,KASHARODESIRANO,KASHARDISTIP,KASHARDISKOD) " & vbCrLf &
                                    "VALUES(@P0,@P1,@P2," & vbCrLf &
                                    "@P3,@P4,@P5,@P6," & vbCrLf &
                                    "@P7,@P8,@P9,@P10," & vbCrLf &
                                    "@P11,@P12,@P13,@P14," & vbCrLf &
                                    "@P15,@P16,@P17,@P18," & vbCrLf &
                                    "@P19,@P20,@P21,@P22," & vbCrLf &
                                    "@P23,@P24,@P25,@P26," & vbCrLf &
                                    "@P27,@P28,@P29,@P30," & vbCrLf &
                                    "@P31,@P32,@P33,@P34," & vbCrLf &
                                    "@P35,@P36,@P37," & vbCrLf &
                                    "@P38,@P39,@P40," & vbCrLf &
                                    "@P41,@P42,@P43,@P44," & vbCrLf &
                                    "@P45,@P46,@P47,@P48," & vbCrLf &
                                    "@P49,@P50,@P51," & vbCrLf &
                                    "@P52,@P53,@P54," & vbCrLf &
                                    "@P55,@P56,@P57," & vbCrLf &
                                    "@P58,@P59,@P60," & vbCrLf &
                                    "@P61,@P62,@P63,@P64," & vbCrLf &
                                    "@P65,@P66)",
                                    Con.DateToSting(_KasaFis.KASFISTAR), _KasaFis.KASFISREFNO, _KasaFis.KASFISTIPI,
                                    _KasaFis.KASFISKAYONC, _KasaFis.KASFISOZELFIS, _KasaFis.KASFISKAYNAK, _KasaHar.KASHARGCFLAG,
                                    _KasaHar.KASHARKARREFNO, _KasaFis.KASFISMUHREFNO, _KasaHar.KASHARKASKOD, _KasaHar.KASHARKASADI,
                                    _KasaHar.KASHARKASKARSIKOD, _KasaHar.KASHARKASKARSIADI, _KasaHar.KASHARSIRANO, _KasaHar.KASHARISTIPNO,
                                    _KasaHar.KASHARISTIPKOD, _KasaHar.KASHARCARKOD, _KasaHar.KASHARCARUNVAN, _KasaHar.KASHARMUHKOD,
                                    _KasaHar.KASHARMUHADI, _KasaHar.KASHAREVRAKNO, _KasaHar.KASHARACIKLAMA, Con.DecimalToSting(_KasaHar.KASHARTUTAR),
                                    _KasaHar.KASHARDOVKOD, _KasaHar.KASHARDOVTUR, Con.DecimalToSting(_KasaHar.KASHARDOVTUTAR), _KasaHar.KASHARDOVKOD2,
                                    _KasaHar.KASHARDOVTUR2, Con.DecimalToSting(_KasaHar.KASHARDOVTUTAR2), _KasaHar.KASHAROZKOD, _KasaHar.KASHARACIKLAMA1,
                                    _KasaHar.KASHARACIKLAMA2, _KasaHar.KASHARACIKLAMA3, _KasaHar.KASHARMASMER, Con.DecimalToSting(_KasaHar.KASHARMAKKDVYUZ),
                                    Con.DecimalToSting(_KasaHar.KASHARMAKKDVTUTAR), _KasaHar.KASHARMAKKDVMUHKOD, Con.DecimalToSting(_KasaHar.KASHARMAKSTPYUZ),
                                    Con.DecimalToSting(_KasaHar.KASHARMAKSTPTUTAR), _KasaHar.KASHARMAKSTPMUHKOD, Con.DecimalToSting(_KasaHar.KASHARMAKFONYUZ),
                                    Con.DecimalToSting(_KasaHar.KASHARMAKFONTUTAR), _KasaHar.KASHARMAKFONMUHKOD, _KasaHar.KASHARTOPCARREFNO, _KasaHar.KASHARTOPREFNO,
                                    Con.DecimalToSting(_KasaHar.KASHARNETTUTAR), _KasaHar.KASHAREKCHAR1, _KasaHar.KASHAREKCHAR2, _KasaHar.KASHAREKINT1,
                                    _KasaHar.KASHAREKINT2, Con.DateToSting(_KasaHar.KASHAREKDATE1), Con.DateToSting(_KasaHar.KASHAREKDATE2),
                                    Con.DecimalToSting(_KasaHar.KASHAREKTUT1), Con.DecimalToSting(_KasaHar.KASHAREKTUT2), Con.DecimalToSting(_KasaHar.KASHAREKMIK1),
                                    Con.DecimalToSting(_KasaHar.KASHAREKMIK2), Con.DecimalToSting(_KasaHar.KASHAREKDOVTUT1), Con.DecimalToSting(_KasaHar.KASHAREKDOVTUT2),
                                    Con.DecimalToSting(_KasaHar.KASHAREKORAN1), Con.DecimalToSting(_KasaHar.KASHAREKORAN2), Con.DecimalToSting(_KasaHar.KASHARDOVKUR),
                                    Con.DecimalToSting(_KasaHar.KASHARDOVKUR2), Con.DateToSting(_KasaHar.KASHARVADETAR), _KasaHar.KASHARODEREFNO, _KasaHar.KASHARODESIRANO,
                                    _KasaHar.KASHARDISTIP, _KasaHar.KASHARDISKOD)
                    i += 1
                Next

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Copies a transfer voucher (header and lines) to its counter ref: cash box and counter box
        ''' swapped, debit and credit swapped, each voucher naming the other as its counter ref.
        ''' </summary>
        Private Sub KarsiFisYaz(RefNo As Integer, KarRefNo As Integer)
            ' Header first, then lines. Each table's column list is read from the table itself, so
            ' every column is copied, unchanged unless Degis lists it.
            For Each Onek In {"KASFIS", "KASHAR"}
                Dim Tablo = If(Onek = "KASFIS", "KASAFIS", "KASAHAR")
                Dim Kolonlar As New List(Of String)
                ' WHERE 0=1 returns no rows but the full column list.
                Command.CommandText = "SELECT * FROM " & Tablo & " WHERE 0=1"
                Using Oku = Command.ExecuteReader
                    For i = 0 To Oku.FieldCount - 1 : Kolonlar.Add(Oku.GetName(i)) : Next
                End Using
                ' Keys are column names without their six-letter prefix. Example for a line:
                ' KASHARGCFLAG becomes 3-KASHARGCFLAG, so 1 turns into 2 and 2 into 1, and
                ' KASHARKASKOD takes KASHARKASKARSIKOD. The copy points back to the original
                ' through @P0 and carries ledger ref 0.
                Dim Degis As New Dictionary(Of String, String) From {{"REFNO", "@P1"}, {"KARREFNO", "@P0"}, {"MUHREFNO", "0"},
                    {"GCFLAG", "3-" & Onek & "GCFLAG"}, {"KASKOD", Onek & "KASKARSIKOD"}, {"KASKARSIKOD", Onek & "KASKOD"}, {"KASADI", Onek & "KASKARSIADI"},
                    {"KASKARSIADI", Onek & "KASADI"}, {"BORCTOP", Onek & "ALACAKTOP"}, {"ALACAKTOP", Onek & "BORCTOP"},
                    {"DOVBORCTOP", Onek & "DOVALACAKTOP"}, {"DOVALACAKTOP", Onek & "DOVBORCTOP"}}
                ' Substring(6) needs every column name to have at least six characters, or it
                ' throws. The SELECT reads the rows of @P0, the original ref, and inserts them
                ' under @P1.
                ExecuteTextParams("INSERT INTO " & Tablo & "(" & String.Join(",", Kolonlar) & ") SELECT " &
                    String.Join(",", Kolonlar.Select(Function(k) If(Degis.ContainsKey(k.Substring(6)), Degis(k.Substring(6)), k))) &
                    " FROM " & Tablo & " WHERE " & Onek & "REFNO=@P0", RefNo, KarRefNo)
            Next
        End Sub

        Private Sub ExecuteTextParams(Sql As String, ParamArray Values() As Object)
            Try
                For i = 0 To Values.Length - 1
                    ' Every value is sent as a string, and Nothing as an empty one, leaving the
                    ' conversion to the column type to SQL Server; callers pass dates and decimals
                    ' through Con first.
                    Command.Parameters.AddWithValue("@P" & i, If(Values(i) Is Nothing, "", CStr(Values(i))))
                Next
                Command.CommandText = Sql
                Command.ExecuteNonQuery()
            Finally
                For i = 0 To Values.Length - 1
                    If Command.Parameters.Contains("@P" & i) Then Command.Parameters.RemoveAt("@P" & i)
                Next
            End Try
        End Sub

        ''' <summary>
        ''' Removes a voucher header and then its lines; its counter voucher and any linked ledger
        ''' or customer vouchers are left to the caller. KartHareketKontrol True also rebuilds the
        ''' balances of the boxes those lines used.
        ''' </summary>
        Sub DeleteKasaFis(KasFisRefNo As Integer, KartHareketKontrol As Boolean)
            Try
                Command.CommandText = "DELETE FROM KASAFIS WHERE KASFISREFNO='" & KasFisRefNo & "'"
                Command.ExecuteNonQuery() 'KasFis
                DeleteKasaHar(KasFisRefNo, KartHareketKontrol)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Deletes all lines of one voucher ref. With KartHareketKontrol True, the box codes are
        ''' read before the delete, because afterwards they are gone, and Mizan.Kasa then runs for
        ''' each of them.
        ''' </summary>
        Sub DeleteKasaHar(KasRefNo As Integer, KartHareketKontrol As Boolean)
            Try
                Dim dt_Kasa = New DataTable
                If KartHareketKontrol = True Then
                    Command.CommandText = "select distinct KASHARKASKOD from KASAHAR WITH(NOLOCK) WHERE KASHARREFNO='" & KasRefNo & "'"
                    Dim AdpKasa As New SqlDataAdapter(Command)
                    AdpKasa.Fill(dt_Kasa)
                End If
                Command.CommandText = "delete FROM KASAHAR WHERE KASHARREFNO='" & KasRefNo & "'"
                Command.ExecuteNonQuery()
                If KartHareketKontrol = True Then
                    Dim Mzn = New Mizan(Command)
                    For i = 0 To dt_Kasa.Rows.Count - 1
                        Mzn.Kasa(dt_Kasa(i).Item(0).ToString)
                    Next
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Deletes every cash voucher that carries the given top ref, passing KartHareketKontrol on
        ''' to each delete.
        ''' </summary>
        Sub DeleteKasaTopRefFis(KasaTopRefNo As Integer, KartHareketKontrol As Boolean)
            Try
                Command.CommandText = "select * from KASAFIS WHERE KASFISTOPREFNO='" & KasaTopRefNo & "'"
                Dim Da As New SqlDataAdapter(Command)
                Dim Dt As New DataTable
                ' Fill reads all rows before the loop starts, so the deletes can reuse the shared
                ' command.
                Da.Fill(Dt)
                For i = 0 To Dt.Rows.Count - 1
                    Dim KasaRefNo = CInt(Dt(i)("KASFISREFNO").ToString)
                    DeleteKasaFis(KasaRefNo, KartHareketKontrol)
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Removes a cash card. With kontrol True it refuses when any line uses the code, and also
        ''' removes the KASMIZDEGER rows and logs the deletion; with kontrol False it deletes only
        ''' the card row, without checking.
        ''' </summary>
        Sub DeleteKasa(_KasKod As String, kontrol As Boolean)
            Try
                ' Added once and used by every statement below; Finally removes it on any exit,
                ' including a refusal.
                Command.Parameters.AddWithValue("@KASKOD", If(_KasKod, ""))
                If kontrol = True Then
                    Command.CommandText = "SELECT COUNT(*) FROM " & SirketName & "..KASAHAR WHERE KASHARKASKOD=@KASKOD"
                    ' A refusal shows a message and leaves without deleting anything or raising an
                    ' exception.
                    If CInt(Command.ExecuteScalar) <> 0 Then Msg.Mesaj("Hareket Görmüş Kasa Kartı Silme İşlemi Yapılamaz ...", True) : Exit Sub
                End If

                Command.CommandText = "delete from KASAKART where KASKOD=@KASKOD" : Command.ExecuteNonQuery()

                If kontrol = True Then
                    Command.CommandText = "DELETE FROM KASMIZDEGER WHERE KASKOD=@KASKOD" : Command.ExecuteNonQuery()
                    ' Removed here, before Genel uses the shared command, so the Finally check
                    ' later finds nothing to remove.
                    Command.Parameters.RemoveAt("@KASKOD")
                    Dim Genel As New Genel(Command)
                    Genel.DeleteSirketLog(Obredex.Enums.Moduller.Kasa, 0, _KasKod, Obredex.Enums.Eta.SirlogKytTipi.Eski_Kayıt, Obredex.Enums.Eta.SirlogKonu.Silme)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If Command.Parameters.Contains("@KASKOD") Then Command.Parameters.RemoveAt("@KASKOD")
            End Try
        End Sub

        ''' <summary>
        ''' Creates one cash voucher from the invoice's cash payment rows. Returns an empty IResult
        ''' (RefNo 0) when there are no such rows, so callers must check RefNo; a failing step
        ''' throws, leaving the rollback to the caller.
        ''' </summary>
        Function FaturaToKasa(ByVal Fatura As FATFIS) As IResult
            Try
                ' The rows are the invoice's cash-type payment totals, each with the box code and
                ' name from KASAKART.
                Dim KasaTopla = FatfisToplamGetir(Fatura.FATFISREFNO)
                If KasaTopla.Rows.Count > 0 Then
                    Dim genel As New Genel(Command)
                    Dim KasaRefNo As Integer = Fatura.FATFISKASREFNO
                    ' An invoice that already has a cash ref reuses it; otherwise the next ref is
                    ' taken and the counter set one above it. Example: ref 300 gives voucher 300
                    ' and a stored counter of 301.
                    If KasaRefNo = 0 Then KasaRefNo = genel.GetEtaRefNo(Moduller.KasaFis) : genel.SetEtaRefNo(Moduller.KasaFis, KasaRefNo + 1)
                    ' A new document number is always drawn, from numbering series 2, even when
                    ' the ref is reused.
                    Dim KasaEvrNo = genel.GetEtaEvrakNo(Moduller.KasaFis, 2)
                    ' The invoice type supplies the cash voucher type (FATFTKASFTNO) and the text
                    ' used in line descriptions.
                    Dim ManageFisTip As New ManageFisTip(Command, Fatura.FATFISTIPI, Moduller.FATURA, MasterName)
                    Dim ModelFisTip_FaturaGenel = ManageFisTip.ParamFisTip.FaturaGenel
                    Dim ModelFisTip_Fatura = ManageFisTip.ParamFisTip.Fatura

                    ' The header uses the first row's box; each line below takes its own row's
                    ' box.
                    Dim KasaKodu As String = KasaTopla(0).Item("KASKOD").ToString
                    Dim KasaUnvan As String = KasaTopla(0).Item("KASADI").ToString

                    ' Source is the literal 3 and the flag is the reverse of the invoice's:
                    ' invoice flag 1 gives 2, anything else 1. Totals use the invoice grand total,
                    ' not the rows' sum. Example: flag 1 with total 1180 gives credit 1180 and
                    ' debit 0; a flag other than 1 or 2 leaves both at 0. EVRAKNO2 and EVRAKNO3
                    ' hold the invoice's first and third numbers.
                    ExecuteTextParams("INSERT INTO KASAFIS(" & vbCrLf &
                                              "KASFISTAR,KASFISREFNO,KASFISTIPI,KASFISKAYONC," & vbCrLf &
                                              "KASFISOZELFIS,KASFISKAYNAK,KASFISGCFLAG," & vbCrLf &
                                              "KASFISMUHREFNO,KASFISKASKOD,KASFISKASADI,KASFISEVRAKNO1," & vbCrLf &
                                              "KASFISEVRAKNO2,KASFISEVRAKNO3,KASFISDOVTAR," & vbCrLf &
                                              "KASFISBORCTOP," & vbCrLf &
                                              "KASFISALACAKTOP," & vbCrLf &
                                              "KASFISDOVBORCTOP," & vbCrLf &
                                              "KASFISDOVALACAKTOP," & vbCrLf &
                                              "KASFISHAZTAR,KASFISHAZNOT,KASFISKONTKOD,KASFISKONTTAR," & vbCrLf &
                                              "KASFISKONTNOT,KASFISONAYKOD,KASFISONAYTAR,KASFISONAYNOT," & vbCrLf &
                                              "KASFISMASMER,KASFISSEVNO," & vbCrLf &
                                              "KASFISISYKOD,KASFISDOVKOD,KASFISDOVTUR,KASFISDOVKUR," & vbCrLf &
                                              "KASFISTRNTAR,KASFISTRNREFNO,KASFISTRNTIPI) " & vbCrLf &
                                              "VALUES(" & vbCrLf &
                                              "@P0,@P1,@P2,@P3," & vbCrLf &
                                              "@P4,'3',@P5," & vbCrLf &
                                              "@P6,@P7,@P8,@P9," & vbCrLf &
                                              "@P10,@P11,@P12," & vbCrLf &
                                              "@P13," & vbCrLf &
                                              "@P14," & vbCrLf &
                                              "@P15," & vbCrLf &
                                              "@P16," & vbCrLf &
                                              "@P17,@P18,@P19,@P20," & vbCrLf &
                                              "@P21,@P22,@P23,@P24," & vbCrLf &
                                              "@P25,@P26," & vbCrLf &
                                              "@P27,@P28,@P29,@P30," & vbCrLf &
                                              "@P31,@P32,@P33)",
                                              Con.DateToSting(Fatura.FATFISTAR), KasaRefNo, ModelFisTip_Fatura.FATFTKASFTNO, Fatura.FATFISKAYONC,
                                              Fatura.FATFISOZELFIS, If(Fatura.FATFISGCFLAG = 1, "2", "1"),
                                              Fatura.FATFISMUHREFNO, KasaKodu, KasaUnvan, KasaEvrNo,
                                              Fatura.FATFISEVRAKNO1, Fatura.FATFISEVRAKNO3, Con.DateToSting(Fatura.FATFISDOVTAR),
                                              If(Fatura.FATFISGCFLAG = 2, Con.DecimalToSting(Fatura.FATFISGENTOPLAM), "0"),
                                              If(Fatura.FATFISGCFLAG = 1, Con.DecimalToSting(Fatura.FATFISGENTOPLAM), "0"),
                                              If(Fatura.FATFISGCFLAG = 2, Con.DecimalToSting(Fatura.FATFISGENDOVTOP), "0"),
                                              If(Fatura.FATFISGCFLAG = 1, Con.DecimalToSting(Fatura.FATFISGENDOVTOP), "0"),
                                              Con.DateToSting(Fatura.FATFISHAZTAR), Fatura.FATFISHAZNOT, Fatura.FATFISKONTKOD, Con.DateToSting(Fatura.FATFISKONTTAR),
                                              Fatura.FATFISKONTNOT, Fatura.FATFISONAYKOD, Con.DateToSting(Fatura.FATFISONAYTAR), Fatura.FATFISONAYNOT,
                                              Fatura.FATFISMASMER, Fatura.FATFISSEVNO,
                                              Fatura.FATFISISYKOD, Fatura.FATFISDOVKOD, Fatura.FATFISDOVTUR, Con.DecimalToSting(Fatura.FATFISDOVKUR),
                                              Con.DateToSting(Fatura.FATFISTRNTAR), Fatura.FATFISTRNREFNO, Fatura.FATFISTRNTIPI)
                    ' Line numbers run 1 to the row count, in the order the rows came back.
                    Dim g_Say As Integer = 0
                    For i = 0 To KasaTopla.Rows.Count - 1
                        g_Say = i + 1
                        ' The row filter keeps only rows whose FFTTAMSAYI2 is 2, so this is 2 for
                        ' every line; it is stored as the line's ISTIPNO.
                        Dim g_BelgeTurKod As Integer = CInt(KasaTopla(i).Item("FFTTAMSAYI2").ToString)
                        Dim g_KalemNo = KasaTopla(i).Item("FFTEVRAKNO1").ToString
                        ' The description joins the invoice number, the type's text and the
                        ' customer title.
                        Dim g_Aciklama As String =
                                    Fatura.FATFISEVRAKNO1 + " NO LU " + ModelFisTip_Fatura.FATFTACIKLAMA + " " + "İLE " + Fatura.FATFISCARUNVAN
                        ' Cut to 79 characters when the trimmed text reaches 80. Example: 85
                        ' characters give the first 79 of the trimmed text, while 60 characters
                        ' are kept as they are, untrimmed.
                        g_Aciklama = If(g_Aciklama.Trim.Length >= 80, g_Aciklama.Trim.Substring(0, 79), g_Aciklama)
                        ' An empty amount counts as 0; any other text goes through CDec, which
                        ' reads it in the current culture.
                        Dim g_Tutar As Decimal = If(KasaTopla(i).Item("FFTTUTAR").ToString.Trim.Length = 0, 0, CDec(KasaTopla(i).Item("FFTTUTAR").ToString))

                        Dim g_DovKod As String = KasaTopla(i).Item("FFTDOVKOD").ToString
                        Dim g_DovTur As String = KasaTopla(i).Item("FFTDOVTUR").ToString
                        Dim g_DovTutar As Decimal = If(KasaTopla(i).Item("FFTDOVTUTAR").ToString.Trim.Length = 0, 0, CDec(KasaTopla(i).Item("FFTDOVTUTAR").ToString))

                        ' A due date of 01.01.1900 is replaced by the invoice date; CDate parses
                        ' both sides in the current culture.
                        Dim g_VadeTarih As Date = If(CDate(KasaTopla(i).Item("FFTVADETAR").ToString) = CDate("01.01.1900"), Fatura.FATFISTAR, CDate(KasaTopla(i).Item("FFTVADETAR").ToString))

                        KasaKodu = KasaTopla(i).Item("KASKOD").ToString
                        KasaUnvan = KasaTopla(i).Item("KASADI").ToString

                        ' The line insert below binds 22 values, @P0 to @P21, with the same source
                        ' and flag as the header. The amount fills both KASHARTUTAR and
                        ' KASHARNETTUTAR, and the row's FFTEVRAKNO1 becomes the line's document
                        ' number.
                        Dim g_Baslik As String = KasaTopla(i).Item("FFTBASLIK").ToString

                        'KasaHareket Insert INto

                        ExecuteTextParams("INSERT INTO KASAHAR(" & vbCrLf &
                                    "KASHARTAR,KASHARREFNO,KASHARTIPI,KASHARKAYONC,                        /*1*/" & vbCrLf &
                                    "KASHAROZELFIS,KASHARKAYNAK,KASHARGCFLAG,                              /*2*/" & vbCrLf &
                                    "KASHARMUHREFNO,KASHARKASKOD,KASHARKASADI,                             /*3*/" & vbCrLf &
                                    "KASHARSIRANO,KASHARISTIPNO,KASHARISTIPKOD,                            /*4*/" & vbCrLf &
                                    "KASHARCARKOD,KASHARCARUNVAN,                                          /*5*/" & vbCrLf &
                                    "KASHAREVRAKNO,KASHARACIKLAMA,KASHARTUTAR,KASHARDOVKOD,                /*6*/" & vbCrLf &
                                    "KASHARDOVTUR,KASHARDOVTUTAR,                                          /*7*/" & vbCrLf &
                                    "KASHARNETTUTAR,KASHARVADETAR)                                         /*8*/" & vbCrLf &
                                    "VALUES(                                                              " & vbCrLf &
                                    "@P0,@P1,@P2,@P3,    /*1*/" & vbCrLf &
                                    "@P4,'3',@P5,            /*2*/" & vbCrLf &
                                    "@P6,@P7,@P8,                                                /*3*/" & vbCrLf &
                                    "@P9,@P10,@P11,                                                                     /*4*/" & vbCrLf &
                                    "@P12,@P13,                                                                  /*5*/" & vbCrLf &
                                    "@P14,@P15,@P16,@P17,                               /*6*/" & vbCrLf &
                                    "@P18,@P19,                                                                        /*7*/" & vbCrLf &
                                    "@P20,@P21)                                                      /*8*/",
                                    Con.DateToSting(Fatura.FATFISTAR), KasaRefNo, ModelFisTip_Fatura.FATFTKASFTNO, Fatura.FATFISKAYONC,
                                    Fatura.FATFISOZELFIS, If(Fatura.FATFISGCFLAG = 1, "2", "1"),
                                    Fatura.FATFISMUHREFNO, KasaKodu, KasaUnvan,
                                    g_Say, g_BelgeTurKod, g_Baslik,
                                    Fatura.FATFISCARKOD, Fatura.FATFISCARUNVAN,
                                    g_KalemNo, g_Aciklama, Con.DecimalToSting(g_Tutar), g_DovKod,
                                    g_DovTur, Con.DecimalToSting(g_DovTutar),
                                    Con.DecimalToSting(g_Tutar), Con.DateToSting(g_VadeTarih))
                    Next
                    ' Ledger, counter and customer refs are 0 because this method writes none of
                    ' them.
                    FaturaToKasa = New IResult With {.RefNo = KasaRefNo, .KarRefNo = 0, .MuhRefNo = 0, .CarRefNo = 0, .EvrakNo = KasaEvrNo}
                Else
                    ' With no cash rows, nothing is written, and EvrakNo is Nothing as well.
                    FaturaToKasa = New IResult
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Runs one SQL batch that turns the customer lines of cash voucher KasRefNo into customer
        ''' vouchers: one CARFIS per distinct customer code and one CARHAR per line, all under top
        ''' ref CarRefNo. It then advances the document counter. Refs CarRefNo, CarRefNo+1 and
        ''' upward are used as given, so the caller reserves them first.
        ''' </summary>
        Public Function KasaToCari(KasRefNo As Integer, CarRefNo As Integer, CarFisTip As Integer, CarEvrNo As Integer) As String
            Try
                ' In both CTEs each customer code is ranked by its last line in the voucher and
                ' gets ref CarRefNo + rank - 1. Example: lines A, B, A in that order give B rank 1
                ' and A rank 2, so with CarRefNo 700, B's voucher is 700 and A's is 701. The two
                ' CTEs are written alike, so lines and headers get matching refs.
                Command.CommandText = "DECLARE @KASREFNO AS INT,@CARREFNO AS INT,@CARFISTIP AS INT,@CAREVRNO AS INT,@EVRNO INT;" & vbCrLf &
                "SET @KASREFNO='" & KasRefNo & "'; /*Kaynak Alınacak Fiş RefNo*/" & vbCrLf &
                "SET @CARREFNO='" & CarRefNo & "'; /*Yeni Cari Referansı*/" & vbCrLf &
                "SET @CARFISTIP='" & CarFisTip & "';" & vbCrLf &
                "SET @CAREVRNO='" & CarEvrNo & "';" & vbCrLf &
                "SET @EVRNO=ISNULL((SELECT  TOP 1 EVRNO  FROM " & SirketName & "..EVRAKNO WHERE EVRNOMODUL=2 AND EVRSIRANO=@CAREVRNO),-1);" & vbCrLf &
                "" & vbCrLf &
                "" & vbCrLf &
                "WITH HAREKET AS (" & vbCrLf &
                "SELECT KASHARCARKOD CARKOD,(SELECT TOP 1 KASHARCARUNVAN FROM " & SirketName & "..KASAHAR F WHERE F.KASHARREFNO=@KASREFNO AND F.KASHARCARKOD=SS.KASHARCARKOD) CARUNVAN," & vbCrLf &
                "(ROW_NUMBER() OVER(ORDER BY MAX(ID))-1)+ @CARREFNO  AS ID,ROW_NUMBER() OVER(ORDER BY MAX(ID)) SIRANO  FROM (" & vbCrLf &
                "select  KASHARCARKOD,ROW_NUMBER() OVER(ORDER BY KASHARSIRANO) AS ID/*SIRALAMA ICIN*/ from " & SirketName & "..KASAHAR WHERE KASHARCARKOD<>'' AND KASHARREFNO=@KASREFNO)SS" & vbCrLf &
                "GROUP BY KASHARCARKOD)" & vbCrLf &
                "" & vbCrLf &
                "INSERT INTO " & SirketName & "..CARHAR([CARHARTAR], [CARHARREFNO], [CARHARTIPI], [CARHARKAYONC], [CARHAROZELFIS], [CARHARKAYNAK], [CARHARKARREFNO], [CARHARMUHREFNO], [CARHARCARKOD], " & vbCrLf &
                "[CARHARCARUNVAN], [CARHARCARKARSIKOD], [CARHARCARKARSIUNVAN], [CARHARSIRANO], [CARHARISTIPNO], [CARHARISTIPKOD], [CARHAREVRAKNO], [CARHARACIKLAMA], [CARHARGCFLAG]," & vbCrLf &
                "[CARHARTUTAR], [CARHARDOVKOD], [CARHARDOVTUR], [CARHARDOVTUTAR], [CARHARVADETAR], [CARHARVALORTAR], [CARHAROZKOD], [CARHARCSKENDI], [CARHARODENDI], [CARHARACIKLAMA1]," & vbCrLf &
                "[CARHARACIKLAMA2], [CARHARACIKLAMA3], [CARHARMUHKOD], [CARHARMASMER], [CARHARIADEFLAG], [CARHARKDVVADESI], [CARHARKDVTUTAR], [CARHARTOPREFNO], [CARHAREKCHAR1], [CARHAREKCHAR2], " & vbCrLf &
                "[CARHAREKINT1], [CARHAREKINT2], [CARHAREKDATE1], [CARHAREKDATE2], [CARHAREKTUT1], [CARHAREKTUT2], [CARHAREKMIK1], [CARHAREKMIK2], [CARHAREKDOVTUT1], [CARHAREKDOVTUT2], [CARHAREKORAN1]," & vbCrLf &
                "[CARHAREKORAN2], [CARHARDOVKOD2], [CARHARDOVTUR2], [CARHARDOVTUTAR2], [CARHARDOVKUR], [CARHARDOVKUR2], [CARHARODENEN], [CARHARKALAN], [CARHARODEREFNO], [CARHARODESIRANO], [CARHARDISTIP], [CARHARDISKOD])" & vbCrLf &
                "" & vbCrLf &
                " SELECT [KASHARTAR],HAREKET.ID [KASHARREFNO],@CARFISTIP [KASHARTIPI], [KASHARKAYONC], [KASHAROZELFIS]," & vbCrLf &
                "[KASHARKAYNAK],0 [KASHARKARREFNO],0 [KASHARMUHREFNO], [KASHARCARKOD], [KASHARCARUNVAN]," & vbCrLf &
                "'' [KASHARCARKARSIKOD],'' [KASHARCARKARSIUNVAN],ROW_NUMBER() OVER(PARTITION BY HAREKET.CARKOD ORDER BY HAREKET.CARKOD) [KASHARSIRANO], [KASHARISTIPNO]," & vbCrLf &
                "[KASHARISTIPKOD], [KASHAREVRAKNO], [KASHARACIKLAMA]," & vbCrLf &
                "CASE WHEN [KASHARGCFLAG]=1 THEN 2 ELSE 1 END [KASHARGCFLAG], [KASHARTUTAR], [KASHARDOVKOD], [KASHARDOVTUR], " & vbCrLf &
                "[KASHARDOVTUTAR], [KASHARVADETAR],'' [KASHARVALORTAR], [KASHAROZKOD]," & vbCrLf &
                "0 [KASHARCSKENDI],1 [KASHARODENDI], [KASHARACIKLAMA1], [KASHARACIKLAMA2]," & vbCrLf &
                "[KASHARACIKLAMA3], [KASHARMUHKOD], [KASHARMASMER],0 [KASHARIADEFLAG]," & vbCrLf &
                "'' [KASHARKDVVADESI],0 [KASHARKDVTUTAR],@CARREFNO [KASHARTOPREFNO], [KASHAREKCHAR1]," & vbCrLf &
                "[KASHAREKCHAR2], [KASHAREKINT1], [KASHAREKINT2], [KASHAREKDATE1], [KASHAREKDATE2]," & vbCrLf &
                "[KASHAREKTUT1], [KASHAREKTUT2], [KASHAREKMIK1], [KASHAREKMIK2], [KASHAREKDOVTUT1]," & vbCrLf &
                "[KASHAREKDOVTUT2], [KASHAREKORAN1], [KASHAREKORAN2], [KASHARDOVKOD2], [KASHARDOVTUR2]," & vbCrLf &
                "[KASHARDOVTUTAR2], [KASHARDOVKUR], [KASHARDOVKUR2],KASHARTUTAR [KASHARODENEN],0 [KASHARKALAN]," & vbCrLf &
                "[KASHARODEREFNO], [KASHARODESIRANO], [KASHARDISTIP]," & vbCrLf &
                "[KASHARDISKOD]" & vbCrLf &
                "FROM " & SirketName & "..KASAHAR INNER JOIN HAREKET ON HAREKET.CARKOD=KASHARCARKOD WHERE KASHARREFNO=@KASREFNO;" & vbCrLf &
                "" & vbCrLf &
                "WITH FIS AS (" & vbCrLf &
                "SELECT KASHARCARKOD CARKOD,(SELECT TOP 1 KASHARCARUNVAN FROM " & SirketName & "..KASAHAR F WHERE F.KASHARREFNO=@KASREFNO AND F.KASHARCARKOD=SS.KASHARCARKOD) CARUNVAN," & vbCrLf &
                "(ROW_NUMBER() OVER(ORDER BY MAX(ID))-1)+ @CARREFNO  AS ID,ROW_NUMBER() OVER(ORDER BY MAX(ID)) SIRANO  FROM (" & vbCrLf &
                "select  KASHARCARKOD,ROW_NUMBER() OVER(ORDER BY KASHARSIRANO) AS ID/*SIRALAMA ICIN*/ from " & SirketName & "..KASAHAR WHERE KASHARCARKOD<>'' AND KASHARREFNO=@KASREFNO)SS" & vbCrLf &
                "GROUP BY KASHARCARKOD)  " & vbCrLf &
                "" & vbCrLf &
                "INSERT INTO " & SirketName & "..CARFIS([CARFISTAR], [CARFISREFNO], [CARFISTIPI], [CARFISKAYONC], [CARFISOZELFIS], [CARFISKAYNAK], [CARFISKARREFNO], [CARFISMUHREFNO], [CARFISCARKOD], [CARFISCARUNVAN], [CARFISCARKARSIKOD]," & vbCrLf &
                "[CARFISCARKARSIUNVAN], [CARFISOZKOD1], [CARFISOZKOD2], [CARFISOZKOD3], [CARFISACIKLAMA1], [CARFISACIKLAMA2], [CARFISACIKLAMA3], [CARFISEVRAKNO1]," & vbCrLf &
                "[CARFISEVRAKNO2], [CARFISEVRAKNO3], [CARFISDOVTAR], [CARFISBORCTOP], [CARFISALACAKTOP], [CARFISDOVBORCTOP], [CARFISDOVALACAKTOP], [CARFISHAZKOD]," & vbCrLf &
                "[CARFISHAZTAR], [CARFISHAZNOT], [CARFISKONTKOD], [CARFISKONTTAR], [CARFISKONTNOT], [CARFISONAYKOD], [CARFISONAYTAR], [CARFISONAYNOT], [CARFISMASMER]," & vbCrLf &
                "[CARFISTOPREFNO], [CARFISSEVNO], [CARFISISYKOD], [CARFISDOVKOD], [CARFISDOVTUR], [CARFISDOVKUR], [CARFISKARTDOVTOP], [CARFISTRNTAR], [CARFISTRNREFNO], [CARFISTRNTIPI])" & vbCrLf &
                "" & vbCrLf &
                "SELECT [KASFISTAR],SS.ID [KASFISREFNO],@CARFISTIP [KASFISTIPI], [KASFISKAYONC], [KASFISOZELFIS], [KASFISKAYNAK],0 [KASFISKARREFNO],0 [KASFISMUHREFNO]," & vbCrLf &
                "SS.CARKOD [KASFISCARKOD],SS.CARUNVAN [KASFISCARUNVAN],'' [KASFISCARKARSIKOD],'' [KASFISCARKARSIUNVAN], [KASFISOZKOD1], [KASFISOZKOD2], [KASFISOZKOD3]," & vbCrLf &
                "[KASFISACIKLAMA1], [KASFISACIKLAMA2], [KASFISACIKLAMA3]," & vbCrLf &
                " CASE WHEN @EVRNO<0 THEN '' ELSE ISNULL((SELECT EVRONTAKI + REPLICATE('0' ,EVRHANEBOY-LEN(EVRNO+SS.SIRANO)) + CAST(EVRNO +SS.SIRANO AS VARCHAR) FROM " & SirketName & "..EVRAKNO WHERE EVRNOMODUL=2 AND EVRSIRANO=@CAREVRNO),'') END [KASFISEVRAKNO1], " & vbCrLf &
                "[KASFISEVRAKNO1], [KASFISEVRAKNO3], [KASFISDOVTAR]," & vbCrLf &
                "ISNULL((SELECT SUM(KASHARTUTAR) FROM " & SirketName & "..KASAHAR FF WHERE KASHARREFNO=@KASREFNO AND FF.KASHARCARKOD=SS.CARKOD AND FF.KASHARGCFLAG=2 ),0) [KASFISBORCTOP]," & vbCrLf &
                "ISNULL((SELECT SUM(KASHARTUTAR) FROM " & SirketName & "..KASAHAR FF WHERE KASHARREFNO=@KASREFNO AND FF.KASHARCARKOD=SS.CARKOD AND FF.KASHARGCFLAG=1 ),0) [KASFISALACAKTOP]," & vbCrLf &
                "ISNULL((SELECT SUM(KASHARDOVTUTAR) FROM " & SirketName & "..KASAHAR FF WHERE KASHARREFNO=@KASREFNO AND FF.KASHARCARKOD=SS.CARKOD AND FF.KASHARGCFLAG=2 ),0) [KASFISDOVBORCTOP], " & vbCrLf &
                "ISNULL((SELECT SUM(KASHARDOVTUTAR) FROM " & SirketName & "..KASAHAR FF WHERE KASHARREFNO=@KASREFNO AND FF.KASHARCARKOD=SS.CARKOD AND FF.KASHARGCFLAG=1 ),0) [KASFISDOVALACAKTOP], " & vbCrLf &
                "[KASFISHAZKOD], [KASFISHAZTAR], [KASFISHAZNOT], [KASFISKONTKOD], [KASFISKONTTAR],[KASFISKONTNOT], [KASFISONAYKOD], [KASFISONAYTAR], [KASFISONAYNOT]," & vbCrLf &
                "[KASFISMASMER],@CARREFNO [KASFISTOPREFNO], [KASFISSEVNO], [KASFISISYKOD], [KASFISDOVKOD]," & vbCrLf &
                "[KASFISDOVTUR], [KASFISDOVKUR], [KASFISKARTDOVTOP], [KASFISTRNTAR], [KASFISTRNREFNO], [KASFISTRNTIPI] FROM (" & vbCrLf &
                "SELECT @KASREFNO AS KASREF,* FROM FIS INNER JOIN " & SirketName & "..KASAFIS ON KASFISREFNO=@KASREFNO)SS" & vbCrLf &
                "" & vbCrLf &
                "IF @EVRNO>=0 BEGIN" & vbCrLf &
                "update " & SirketName & "..EVRAKNO SET EVRNO=@EVRNO + ISNULL((SELECT COUNT(DISTINCT KASHARCARKOD) FROM " & SirketName & "..KASAHAR WHERE KASHARREFNO=@KASREFNO AND KASHARCARKOD<>''),0)" & vbCrLf &
                "WHERE EVRNOMODUL=2 AND EVRSIRANO=@CAREVRNO " & vbCrLf &
                "END"
                ' Lines take the reversed flag (1 becomes 2, else 1), CARHARODENEN equal to the
                ' amount and CARHARKALAN 0. A header's debit sums its customer's flag-2 lines and
                ' its credit sums the flag-1 lines. Document numbers are EVRONTAKI plus EVRNO +
                ' rank, zero-padded to EVRHANEBOY digits: EVRNO 41, width 6, rank 1 gives the
                ' prefix followed by 000042. The counter then grows by the number of customers.
                ' INSERT ... SELECT matches columns by position, whatever the aliases say.
                Command.ExecuteNonQuery()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns the invoice's FATFISTOPLAM rows whose FFTTAMSAYI2 is 2, each with the code and
        ''' name of the KASAKART card named by FFTKARTKOD, or empty strings when no such card
        ''' exists. An invoice without such rows gives an empty table; any error returns Nothing.
        ''' </summary>
        Function FatfisToplamGetir(ByVal FatRefNo As String) As DataTable
            Try
                Command.CommandText = "SELECT FFTTAMSAYI2,FFTTUTAR,  ISNULL((SELECT TOP 1 KASKOD FROM KASAKART WHERE KASKOD=FTOP.FFTKARTKOD ),'') AS KASKOD," & vbCrLf &
                                      "                                             ISNULL((SELECT TOP 1 KASADI FROM KASAKART WHERE KASKOD=FTOP.FFTKARTKOD ),'') AS KASADI," & vbCrLf &
                                      "                                            * FROM FATFISTOPLAM FTOP WHERE FFTREFNO=@FFTREFNO and FFTTAMSAYI2='2'  /*2 Ödeme tiplerinde kasa*/"
                ' A Nothing ref is bound as an empty string, and the parameter is removed in
                ' Finally even when Fill fails.
                Command.Parameters.AddWithValue("@FFTREFNO", If(FatRefNo, ""))
                Dim da = New SqlDataAdapter(Command)
                Dim dt = New DataTable
                Try
                    da.Fill(dt)
                Finally
                    Command.Parameters.RemoveAt("@FFTREFNO")
                End Try
                FatfisToplamGetir = dt
            Catch ex As Exception
                FatfisToplamGetir = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Outcome of one written cash voucher, returned by InsertKasaFis and FaturaToKasa.
        ''' </summary>
        Public Class IResult
            ''' <summary>
            ''' Cash voucher ref; 0 in the empty result of FaturaToKasa.
            ''' </summary>
            Public RefNo As Integer
            ''' <summary>
            ''' Counter voucher ref; 0 when the voucher carries none.
            ''' </summary>
            Public KarRefNo As Integer
            ''' <summary>
            ''' Ledger voucher ref; 0 when no ledger voucher was written.
            ''' </summary>
            Public MuhRefNo As Integer
            ''' <summary>
            ''' Top ref shared by the voucher's customer vouchers.
            ''' </summary>
            Public CarRefNo As Integer

            ''' <summary>
            ''' Document number of the cash voucher.
            ''' </summary>
            Public EvrakNo As String
        End Class
    End Class

End Namespace
