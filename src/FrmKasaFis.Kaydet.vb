' Validates the cash voucher on the form and saves it, with the header taken from the text boxes
' and the lines from the GridViewKasaFisHar grid. One connection carries every stage. The first
' stage runs permission, module, level, period and required-field checks. A pass over the grid
' rows then checks the cash, counter-cash and customer cards and writes each row's ledger accounts
' into KASHAREKCHAR1 and KASHAREKCHAR2. A second pass checks those accounts when the voucher type
' posts to the ledger, and a final confirmation follows. Only after that is a transaction opened,
' the KASAFIS and KASAHAR models are built and ManageKasa.InsertKasaFis is called. The returned
' numbers go back into the form, and the pressed button decides what comes next.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Localization
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient

Imports ObredexCommon.Obredex
Imports ObredexCariForms.CariFis
Imports ObredexCommon.Obredex.Data.CariList
Imports ObredexMuhasebeForms
Imports ObredexMuhasebeForms.MuhFis
Imports System.Linq.Expressions
Imports ObredexCariForms

Partial Public Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Both save buttons run this handler. Only the last step differs: it compares e.Item.Name with
    ''' btnKaydetYeni. Every statement this method issues before the transaction near the end is a
    ''' SELECT, so a refusal at any check leaves the stored data as it was.
    ''' </summary>
    Private Sub Kaydet(sender As Object, e As ItemClickEventArgs) Handles btnKaydet.ItemClick, btnKaydetYeni.ItemClick
        Dim Cv As New ObredexCommon.Obredex.Convert
        ' The connection is opened only after the form-level checks below have passed. Every query
        ' after that reuses this connection through one command object.
        Dim Con As New SqlConnection(Baglan.ConnectionString)

        Try
            ' A blank or "0" reference number marks a new voucher, which needs the new-record
            ' right. A voucher that already has a number needs the change right instead. When
            ' Yetki.Kasa returns False, the save ends without a message from this method.
            If txtkasfisrefno.Text = "" Or txtkasfisrefno.Text = "0" Then
                If Yetki.Kasa(ObredexCommon.Obredex.Yetki.Kasa.YeniKasaFisKayit, True) Then
                Else
                    Exit Sub
                End If
            Else
                If Yetki.Kasa(ObredexCommon.Obredex.Yetki.Kasa.KasaFisDegisiklik, True) Then
                Else
                    Exit Sub
                End If
            End If

            ' DataRowCount and GetDataRow below only cover rows that pass the grid's filters.
            ' Clearing the column and find filters makes both passes and the saved line list cover
            ' every row. Moving the focus off all rows takes the current row out of editing before
            ' its values are read.
            GridViewKasaFisHar.FocusedRowHandle = -1
            GridViewKasaFisHar.ClearColumnsFilter()
            GridViewKasaFisHar.ClearFindFilter()

            Dim KasKarsiFlag As Boolean = False
            Dim YeniFlag As Boolean = True
            Dim CariFlag As Boolean = False
            Dim MuhasebeFlag As Boolean = False
            Dim TxtGrupKod As New DevExpress.XtraEditors.TextEdit
            Dim KasaEvrakNo As String = txtkasfisevrakno1.Text.Trim
            ' These four boxes hold numbers as text. A blank box becomes 0, and any other text is
            ' converted to Integer by VB. Non-numeric text therefore raises an exception, which
            ' the outer Catch reports.
            Dim RefNo As Integer = If(txtkasfisrefno.Text.Trim = "", 0, txtkasfisrefno.Text.Trim)
            Dim KarsiRefNo As Integer = If(txtkasfiskarsirefno.Text.Trim = "", 0, txtkasfiskarsirefno.Text.Trim)
            Dim MuhRefNo As Integer = If(txtkasfismuhrefno.Text.Trim = "", 0, txtkasfismuhrefno.Text.Trim)
            Dim CarRefNo As Integer = If(txtkasfistopcarrefno.Text.Trim = "", 0, txtkasfistopcarrefno.Text.Trim)
            Dim LineNo As Integer = 0
            Dim DetayLineNo As Integer = 0
            Dim MuhLineNo As Integer = 0
            Dim MuhDetayLineNo As Integer = 0
            Dim KasTarihi As Date = Nothing
            Dim MuhTarihi As Date = Nothing

            ' The text is compared with the cash-voucher module code (38), so VB converts it numerically. Only
            ' vouchers whose source module is 38 are saved from this screen, and any other source
            ' is refused before any other check.
            If txtkasfiskaynak.Text.Trim <> Enums.Moduller.KasaFis Then
                Msg.Mesaj("Kaynak Modül Kasa Değildir. " & vbCrLf & "Kayıt İşlemi Yapılamaz..", True)
                Exit Sub
            End If

            ' A reference number that is present makes this an edit of an existing voucher, which
            ' clears YeniFlag and then needs the level check.
            If txtkasfisrefno.Text.Trim = "" Or txtkasfisrefno.Text.Trim = "0" Then
            Else
                YeniFlag = False

                ' An existing voucher can be changed only when the user's level number is not
                ' greater than the level stored on it. For example, KulSevNo 3 against a stored 2
                ' is refused, and 2 against 3 passes. CInt throws on non-numeric text, which ends
                ' in the outer Catch.
                If Not (KulSevNo > CInt(txtkasfissevno.Text.Trim)) Then

                Else
                    Msg.Mesaj(Msg.Seviye, True)
                    Exit Sub
                End If
            End If

            ' The voucher date must fall in a period open for the cash module. When DonemKontrol
            ' returns False, the save stops here.
            If Params.Controls.DonemKontrol(txtkasfistar.EditValue, Enums.Moduller.Kasa) Then
            Else
                Exit Sub
            End If

            ' Each of the three special codes is required only when its parameter equals 1. A
            ' blank required code switches to the header tab and puts the cursor in that box.
            If Params.ParamList.Kasa.GFisOzelKodZorunlu1 = 1 Then
                If txtkasfisozkod1.Text.Trim = "" Then
                    Msg.Hata("Lütfen Özel Kod 1 Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtkasfisozkod1.Focus()
                    Exit Sub
                End If
            End If

            If Params.ParamList.Kasa.GFisOzelKodZorunlu2 = 1 Then
                If txtkasfisozkod2.Text.Trim = "" Then
                    Msg.Hata("Lütfen Özel Kod 2 Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtkasfisozkod2.Focus()
                    Exit Sub
                End If
            End If

            If Params.ParamList.Kasa.GFisOzelKodZorunlu3 = 1 Then
                If txtkasfisozkod3.Text.Trim = "" Then
                    Msg.Hata("Lütfen Özel Kod 3 Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtkasfisozkod3.Focus()
                    Exit Sub
                End If
            End If

            ' A blank voucher date is replaced with the current date and time. For a new voucher
            ' this value then becomes KasTarihi and MuhTarihi.
            If txtkasfistar.Text.Trim = "" Then
                txtkasfistar.EditValue = Now
            End If

            ' A voucher type with KASGENFTKARSI "1" is a transfer between two cash desks. It
            ' cannot be saved while its counter voucher type number KASFTKARFTNO is "0".
            KasKarsiFlag = (TipGenel.KASGENFTKARSI = "1")
            If KasKarsiFlag And TipFis.KASFTKARFTNO = "0" Then
                Msg.Mesaj("Virman Fiş Tip Tanımı Yapılmamış ...", True)
                Exit Sub
            End If

            ' The customer link starts on only when the voucher type's KASGENFTCAR is "1". Later
            ' steps can only switch it off.
            If TipGenel.KASGENFTCAR = "1" Then CariFlag = True

            ' Closing first keeps Open from failing on a connection that is already open.
            If Con.State = ConnectionState.Open Then Con.Close()
            Con.Open()


            Dim SelectCmd As New SqlCommand
            SelectCmd.Connection = Con

            ' For an existing voucher, the counter, ledger and customer reference numbers and the
            ' date come from the stored header, not the form. The later card date checks and the
            ' saved header use these database values. If the stored header is not found, the save
            ' stops with a message.
            If YeniFlag = False Then
                SelectCmd.CommandText = "select TOP 1 KASFISTAR,KASFISMUHREFNO,KASFISKARREFNO,KASFISTOPCARREFNO " & vbCrLf &
                        "from " & SirketName & "..KASAFIS WITH(NOLOCK) WHERE KASFISREFNO='" & RefNo & "'"
                Dim SelectCmdRead As SqlDataReader = SelectCmd.ExecuteReader
                If SelectCmdRead.Read Then
                    MuhRefNo = SelectCmdRead("KASFISMUHREFNO").ToString.Trim
                    KarsiRefNo = SelectCmdRead("KASFISKARREFNO").ToString.Trim
                    CarRefNo = SelectCmdRead("KASFISTOPCARREFNO").ToString.Trim
                    KasTarihi = SelectCmdRead("KASFISTAR").ToString
                    SelectCmdRead.Close()
                Else
                    SelectCmdRead.Close()
                    Msg.Mesaj("Kayıt Edilecek Kasa Fişi Bulunamadı." & vbCrLf & "Fiş Siz Açtıktan Sonra Silinmiş Olabilir ...", True)
                    If Con.State = ConnectionState.Open Then Con.Close()
                    Exit Sub
                End If

            Else
                ' A new voucher has nothing stored yet, so both dates come from the form's date
                ' box.
                KasTarihi = CDate(txtkasfistar.EditValue)
                MuhTarihi = CDate(txtkasfistar.EditValue)
            End If

            Dim ListCount As Integer = 0
            Dim CariCount As Integer = 0
            ' First pass over the grid. ListCount counts rows that have any non-blank cell, and
            ' CariCount counts rows whose customer card was found active. Both counts decide the
            ' steps after the loop.
            For i = 0 To GridViewKasaFisHar.DataRowCount - 1
                Dim dr As DataRow = GridViewKasaFisHar.GetDataRow(i)

                Dim CountListData As Integer = 0
                ' A row counts as filled as soon as one column's text is non-blank, and the loop
                ' stops at that column, so CountListData is 0 or 1. For example, a row whose only
                ' content is an explanation still counts, and it then goes through every row check
                ' below.
                For k = 0 To dr.ItemArray.Count - 1
                    If IsDBNull(dr(k).ToString.Trim) = False Then
                        If dr(k).ToString.Trim = "" Then
                        Else
                            CountListData += 1
                            ListCount += 1
                            Exit For
                        End If
                    End If
                Next

                Dim KasKod As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHARKASKOD").ToString.Trim
                Dim KasKarsiKod As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHARKASKARSIKOD").ToString.Trim
                ' A blank amount becomes 0, and other text is converted to Decimal by VB, so text
                ' that is not a number raises an exception.
                Dim BorcTutar As Decimal = If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARBORC").ToString.Trim = "", 0, GridViewKasaFisHar.GetRowCellValue(i, "KASHARBORC").ToString.Trim)
                Dim AlacakTutar As Decimal = If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARALACAK").ToString.Trim = "", 0, GridViewKasaFisHar.GetRowCellValue(i, "KASHARALACAK").ToString.Trim)
                Dim IslemTipNo As String = dr("KASHARISTIPNO").ToString.Trim
                Dim MuhKod As String = dr("KASHARMUHKOD").ToString.Trim
                Dim CarKod As String = dr("KASHARCARKOD").ToString.Trim

                ' Rows with no content skip every check here. They are also left out of the saved
                ' lines, because their operation type is blank.
                If CountListData > 0 Then

                    ' A row needs a cash code, either its own KASHARKASKOD or the header's code as
                    ' a fallback.
                    If KasKod = "" And txtkasfiskod.Text.Trim = "" Then
                        Msg.Mesaj("Lütfen Kasa Kodu Belirtiniz ...", True)
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtkasfiskod.Focus()
                        Exit Sub
                    End If

                    SelectCmd.Parameters.Clear()
                    SelectCmd.CommandText = "select top 1 KASKOD,KASCALFLAG,KASTARKONT,KASMUHKODU from " & vbCrLf &
                                            "" & SirketName & "..KASAKART WITH(NOLOCK) WHERE KASKOD=@KasKod"
                    ' The row's own code wins over the header's. For example, a row holding "K02"
                    ' under a header holding "K01" looks up K02.
                    SelectCmd.Parameters.AddWithValue("@KasKod", If(KasKod <> "", KasKod, txtkasfiskod.Text.Trim))
                    Dim ReadCmd As SqlDataReader = SelectCmd.ExecuteReader
                    If ReadCmd.Read Then
                        Dim KasTarKont As Integer = ReadCmd("KASTARKONT").ToString.Trim
                        Dim KasMuhKod As String = ReadCmd("KASMUHKODU").ToString.Trim

                        ' A card whose KASCALFLAG is "0" is closed for use and stops the save.
                        If ReadCmd("KASCALFLAG").ToString.Trim = "0" Then
                            Msg.Mesaj("Belirtmiş Olduğunuz Kasa Kartı Çalışma Durumu Kapalı ...(" & If(KasKod <> "", KasKod, txtkasfiskod.Text.Trim) & ")", True)
                            XtraTabControl1.SelectedTabPage = tabFisBilgileri
                            Exit Sub
                        End If

                        ' The desk's date control is applied to KasTarihi. For an existing voucher
                        ' this is the stored date, not the date currently in the form.
                        If Control.KasaCalisma(KasTarKont, KasTarihi) = False Then
                            Exit Sub
                        End If

                        ' The reader is closed before the next ExecuteReader, because a
                        ' SqlConnection by default allows only one open reader at a time. Every
                        ' branch that continues closes its reader first.
                        ReadCmd.Close()
                        ' The cash card's ledger account is written into the row's KASHAREKCHAR1.
                        ' The ledger pass below reads it back as the row's cash-side account, and
                        ' it is saved with the line.
                        GridViewKasaFisHar.SetRowCellValue(i, "KASHAREKCHAR1", KasMuhKod)
                    Else
                        ReadCmd.Close()
                        If Con.State = ConnectionState.Open Then Con.Close()

                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        Msg.Mesaj("Kasa Kartı Tabloda Kayıtlı Değil ...(" & If(KasKod <> "", KasKod, txtkasfiskod.Text.Trim) & ")", True)
                        Exit Sub
                    End If

                    ' On a transfer voucher the header's counter cash code is required for every
                    ' filled row.
                    If KasKarsiFlag And txtKasFisKarKod.Text.Trim = "" Then
                        Msg.Mesaj("Lütfen Karşı Kasa Kodu Belirtiniz ...", True)
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtKasFisKarKod.Focus()
                        Exit Sub
                    End If

                    If KasKarsiFlag And txtKasFisKarKod.Text.Trim <> "" Then

                        ' This comparison uses only the header boxes, not the codes held on the
                        ' row.
                        If txtKasFisKarKod.Text.Trim = txtkasfiskod.Text.Trim Then
                            Msg.Mesaj("Kasa Kodu İle Karşı Kasa Kodu Aynı Olmaz ...", True)
                            If Con.State = ConnectionState.Open Then Con.Close()
                            Exit Sub
                        End If


                        SelectCmd.Parameters.Clear()
                        SelectCmd.CommandText = "select top 1 KASKOD,KASCALFLAG,KASTARKONT,KASMUHKODU " & vbCrLf &
                                                "from " & SirketName & "..KASAKART WITH(NOLOCK) WHERE KASKOD=@KasKod"
                        ' The row's own counter code takes precedence over the header's, as it
                        ' does for the cash code above.
                        SelectCmd.Parameters.AddWithValue("@KasKod", If(KasKarsiKod <> "", KasKarsiKod, txtKasFisKarKod.Text.Trim))
                        ReadCmd = SelectCmd.ExecuteReader
                        If ReadCmd.Read Then
                            Dim KasTarKont As Integer = ReadCmd("KASTARKONT").ToString.Trim
                            Dim KasMuhKod As String = ReadCmd("KASMUHKODU").ToString.Trim

                            If ReadCmd("KASCALFLAG").ToString.Trim = "0" Then
                                Msg.Mesaj("Belirtmiş Olduğunuz Karşı Kasa Kartı Çalışma Durumu Kapalı ...(" & If(KasKarsiKod <> "", KasKarsiKod, txtKasFisKarKod.Text.Trim) & ")", True)
                                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                                Exit Sub
                            End If


                            If Control.KasaCalisma(KasTarKont, KasTarihi) = False Then Exit Sub

                            ReadCmd.Close()
                            ' The counter-cash card's ledger account goes into KASHAREKCHAR2,
                            ' which the ledger pass checks as the row's second account.
                            GridViewKasaFisHar.SetRowCellValue(i, "KASHAREKCHAR2", KasMuhKod)
                        Else
                            ReadCmd.Close()
                            If Con.State = ConnectionState.Open Then Con.Close()
                            XtraTabControl1.SelectedTabPage = tabFisBilgileri
                            Msg.Mesaj("Karşı Kasa Kartı Tabloda Kayıtlı Değil ...(" & If(KasKarsiKod <> "", KasKarsiKod, txtKasFisKarKod.Text.Trim) & ")", True)
                            Exit Sub
                        End If

                    ElseIf KasKarsiFlag = False Then
                        ' Outside transfers, KASHAREKCHAR2 takes the row's own ledger account
                        ' code, which may be blank.
                        GridViewKasaFisHar.SetRowCellValue(i, "KASHAREKCHAR2", MuhKod)
                        If IslemTipNo <> "" And MuhKod = "" And CarKod = "" And MuhasebeFlag Then

                            ReadCmd.Close()
                            SelectCmd.Parameters.Clear()
                            ' This looks up the ledger account for the customer group and
                            ' operation number. CMGGCFLAG is '2' when the debit amount is above 0
                            ' and '1' otherwise: debit 100 gives '2', and debit 0 with credit 40
                            ' gives '1'. A match overwrites KASHAREKCHAR2, and no match stops the
                            ' save on that row.
                            SelectCmd.CommandText = "SELECT TOP 1 CMGMUHKOD from " & vbCrLf &
                                        "" & SirketName & "..CARMUHGRUP WHERE CMGGRUPKOD=@GrupKod AND CMGISLEMNO=@IslemNo AND " & vbCrLf &
                                        "CMGGCFLAG='" & If(BorcTutar > 0, 2, 1) & "' AND CMGCSKENDIFLAG=0 AND CMGIADEFLAG=0"
                            SelectCmd.Parameters.AddWithValue("@GrupKod", TxtGrupKod.Text.Trim)
                            SelectCmd.Parameters.AddWithValue("@IslemNo", IslemTipNo)
                            ReadCmd = SelectCmd.ExecuteReader
                            If ReadCmd.Read Then
                                GridViewKasaFisHar.SetRowCellValue(i, "KASHAREKCHAR2", ReadCmd("CMGMUHKOD").ToString.Trim)
                                ReadCmd.Close()
                            Else
                                Msg.Mesaj("Lütfen Muhasebe Hesabı Belirtiniz ...", True)
                                GridViewKasaFisHar.FocusedRowHandle = i
                                Exit Sub
                            End If

                        End If

                    End If

                    ' Every filled row needs an operation type. Without one the save stops and the
                    ' cursor moves to the KASHARISTIPNO cell.
                    If IslemTipNo = "" Then
                        Msg.Mesaj("Lütfen İşlem Cinsi Belirtiniz ...", True)
                        GridViewKasaFisHar.FocusedRowHandle = i
                        GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARISTIPNO")
                        If Con.State = ConnectionState.Open Then Con.Close()
                        Exit Sub
                    End If

                    ' At least one of the two amounts must be positive. Debit 0 with credit 50
                    ' passes, while 0 and 0, or a negative debit with 0 credit, are refused.
                    If BorcTutar <= 0 And AlacakTutar <= 0 Then
                        Msg.Mesaj("Lütfen İşlem Tutarı Belirtiniz ...", True)
                        GridViewKasaFisHar.FocusedRowHandle = i
                        GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARBORC")
                        If Con.State = ConnectionState.Open Then Con.Close()
                        Exit Sub
                    End If

                    ' On a transfer voucher type the customer link is switched off before each
                    ' row's customer check. The saved lines of such a voucher also get blank
                    ' customer code and name.
                    If TipGenel.KASGENFTKARSI = 1 Then CariFlag = False

                    ' The customer card must exist and be active. Each row that passes adds one to
                    ' CariCount, which gates the customer voucher type check after the loop.
                    If CarKod <> "" And CariFlag Then

                        SelectCmd.Parameters.Clear()
                        SelectCmd.CommandText = "SELECT top 1 CARCALFLAG,CARUYARI FROM " & SirketName & "..CARKART WITH(NOLOCK) WHERE CARKOD=@CarKod"
                        SelectCmd.Parameters.AddWithValue("@CarKod", CarKod)
                        ReadCmd = SelectCmd.ExecuteReader
                        If ReadCmd.Read Then
                            If ReadCmd("CARCALFLAG").ToString.Trim = "0" Then
                                GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARCARKOD")
                                GridViewKasaFisHar.FocusedRowHandle = i
                                If Con.State = ConnectionState.Open Then Con.Close()
                                Msg.Mesaj("(" & CarKod & ") Belirtmiş Olduğunuz Cari Kartı Çalışma Durumu Kapalı ...", True)
                                Exit Sub
                            Else

                                ' A non-empty CARUYARI text is shown as a non-blocking message,
                                ' and the row goes on.
                                Dim Uyari As String = ReadCmd("CARUYARI").ToString.Trim
                                If Uyari <> "" Then Msg.Mesaj(Uyari, False)

                                ReadCmd.Close()
                                CariCount += 1

                            End If
                        Else
                            ReadCmd.Close()
                            ' When the customer card is not found, answering OK turns the customer
                            ' link off for the remaining rows and for the customer voucher step
                            ' after the loop. Any other answer stops the save with the focus on
                            ' the customer cell.
                            If Msg.Sor("(" & CarKod & ") Belirtmiş Olduğunuz Cari Kartı Tabloda Kayıtlı Değil." & vbCrLf &
                                       "Bu Durumda Cari Bağlantısı Yapılmaz." & vbCrLf &
                                       "Yinede Kasa Fişi Kayıt İşlemine Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                                CariFlag = False
                            Else

                                GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARCARKOD")
                                GridViewKasaFisHar.FocusedRowHandle = i
                                If Con.State = ConnectionState.Open Then Con.Close()
                                Exit Sub
                            End If
                        End If

                    End If

                    ' An OK answer here turns ledger posting off for the rest of the loop. Any
                    ' other answer stops the save.
                    If MuhasebeFlag Then
                        If TxtGrupKod.Text.Trim = "" Then
                            If TxtGrupKod.Text.Trim = "" Then
                                If Msg.Sor("Muhasebe Fiş Kaydı Yapılmayacak." & vbCrLf &
                                           "Yinede Kasa Fişi Kayıt İşlemine Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                                    MuhasebeFlag = False
                                Else
                                    If Con.State = ConnectionState.Open Then Con.Close()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                End If

            Next

            ' No filled rows were found. The header codes are checked first, then the save is
            ' refused and an editor opens on the first visible cell of the first row so the user
            ' can start a line.
            If ListCount = 0 Then
                If txtkasfiskod.Text.Trim = "" Then
                    Msg.Mesaj("Lütfen Kasa Kodu Belirtiniz ...", True)
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtkasfiskod.Focus()
                    Exit Sub
                End If

                If KasKarsiFlag And txtKasFisKarKod.Text.Trim = "" Then
                    Msg.Mesaj("Lütfen Karşı Kasa Kodu Belirtiniz ...", True)
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtKasFisKarKod.Focus()
                    Exit Sub
                End If

                Msg.Mesaj("Kayıt Edilecek Kalem Bilgisi Bulunamadı ...", True)
                GridViewKasaFisHar.FocusedRowHandle = 0
                GridViewKasaFisHar.Focus()
                GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.VisibleColumns(0)
                GridViewKasaFisHar.ShowEditor()
                Exit Sub
            End If

            'Cari kontrol yapılsın
            If CariFlag And CariCount >= 1 And Config(0).MdlCari Then
                ' This check runs only when the customer link is still on, at least one row passed
                ' the customer card check, and the customer module is enabled in Config(0). It
                ' confirms that TipFis.KASFTCARFTNO exists in CARFISTIP. If it does not, the user
                ' may continue without a customer voucher, which clears CariFlag and CariCount.
                SelectCmd.CommandText = "SELECT TOP 1 CARFTEVRAKNO FROM " & SirketName & "..CARFISTIP WITH(NOLOCK) WHERE CARFTNO='" & TipFis.KASFTCARFTNO & "'"
                Dim SelectCmdRead As SqlDataReader = SelectCmd.ExecuteReader
                If SelectCmdRead.Read Then
                    SelectCmdRead.Close()
                Else
                    SelectCmdRead.Close()
                    If Msg.Sor("Dikkat Kasa Fiş Parametrelerinde Belirtilen Cari Fiş Tipi Bulunamadı." & vbCrLf &
                                "Bu Durumda Cari Fiş Kaydı Yapılmayacak." & vbCrLf &
                                "Yinede Kasa Fiş Kaydına Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                        CariFlag = False
                        CariCount = 0
                    Else
                        If Con.State = ConnectionState.Open Then Con.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' A voucher type that posts to the ledger (KASGENFTMUH) has its ledger voucher type and
            ' each line's accounts checked here.
            If TipGenel.KASGENFTMUH = "1" Then MuhasebeFlag = True
            ' Ledger checks run only when the ledger module is enabled in Config(0). The ledger
            ' voucher type TipFis.KASFTMUHFTNO must exist in MUHFISTIP. If it does not, the user
            ' may continue with ledger posting turned off.
            If MuhasebeFlag And Config(0).MdlMuhasebe Then

                SelectCmd.CommandText = "SELECT TOP 1 MUHFTEVRAKNO FROM " & SirketName & "..MUHFISTIP WITH(NOLOCK) WHERE MUHFTNO='" & TipFis.KASFTMUHFTNO & "'"
                Dim SelectCmdRead As SqlDataReader = SelectCmd.ExecuteReader
                If SelectCmdRead.Read Then
                    SelectCmdRead.Close()

                    ' Second pass over every grid row, blank rows included. The IslemTip
                    ' conditions skip rows that have no operation type.
                    For i = 0 To GridViewKasaFisHar.DataRowCount - 1
                        ' KASHAREKCHAR1 and KASHAREKCHAR2 hold what the first pass wrote: the cash
                        ' card's ledger account, and either the counter cash card's account or the
                        ' row's ledger account.
                        Dim KasKod As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHAREKCHAR1").ToString.Trim
                        Dim KasKarsiKod As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHAREKCHAR2").ToString.Trim
                        Dim IslemTip As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHARISTIPNO").ToString

                        If KasKod <> "" And MuhasebeFlag And IslemTip <> "" Then
                            SelectCmd.Parameters.Clear()
                            ' An account passes only if it exists in MUHHESAP and has no
                            ' sub-account. The LIKE query finds codes that start with it followed
                            ' by a space. For example, a stored "100 01" makes account "100"
                            ' refused, with the focus on KASHARMUHKOD.
                            SelectCmd.CommandText = "select TOP 1 MUHKOD  from " & SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD=@MuhKod"
                            SelectCmd.Parameters.AddWithValue("@MuhKod", KasKod)
                            Dim ReadSc As SqlDataReader = SelectCmd.ExecuteReader
                            If ReadSc.Read Then
                                ReadSc.Close()
                                SelectCmd.CommandText = "select TOP 1 MUHKOD  from " & SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD like @MuhKod + ' %'"
                                ReadSc = SelectCmd.ExecuteReader
                                If ReadSc.Read Then
                                    ReadSc.Close()
                                    GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARMUHKOD")
                                    GridViewKasaFisHar.FocusedRowHandle = i
                                    If Con.State = ConnectionState.Open Then Con.Close()
                                    Msg.Mesaj("(" & KasKod & ") Belirtmiş Olduğunuz Muhasebe Hesabının Alt Seviyesi Mevcut ...", True)
                                    Exit Sub
                                Else
                                    ReadSc.Close()
                                End If
                            Else
                                ReadSc.Close()
                                ' An unknown account lets the user continue without the ledger
                                ' link. MuhasebeFlag then turns False, which also skips these
                                ' checks for every later row.
                                If Msg.Sor("(" & KasKod & ") Belirtmiş Olduğunuz Muhasebe Hesabı Tabloda Kayıtlı Değil." & vbCrLf &
                                           "Bu Durumda Muhasebe Bağlantısı Yapılmaz." & vbCrLf &
                                           "Yinede Kasa Fişi Kayıt İşlemine Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                                    MuhasebeFlag = False
                                Else
                                    GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARMUHKOD")
                                    GridViewKasaFisHar.FocusedRowHandle = i
                                    If Con.State = ConnectionState.Open Then Con.Close()
                                    Exit Sub
                                End If
                            End If
                        ElseIf MuhasebeFlag And KasKod = "" And IslemTip <> "" Then
                            Msg.Mesaj("Kasa Kartına Ait Muhasebe Hesabı Bulunamadı ....", True)
                            GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARKASKOD")
                            GridViewKasaFisHar.FocusedRowHandle = i
                            Exit Sub
                        End If

                        ' The second account goes through the same existence and no-sub-account
                        ' checks as the first.
                        If KasKarsiKod <> "" And MuhasebeFlag And IslemTip <> "" Then

                            SelectCmd.Parameters.Clear()
                            SelectCmd.CommandText = "select TOP 1 MUHKOD  from " & SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD=@MuhKod"
                            SelectCmd.Parameters.AddWithValue("@MuhKod", KasKarsiKod)
                            Dim ReadSc As SqlDataReader = SelectCmd.ExecuteReader
                            If ReadSc.Read Then
                                ReadSc.Close()
                                SelectCmd.CommandText = "select TOP 1 MUHKOD  from " & SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD like @MuhKod + ' %'"
                                ReadSc = SelectCmd.ExecuteReader
                                If ReadSc.Read Then
                                    ReadSc.Close()
                                    GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARMUHKOD")
                                    GridViewKasaFisHar.FocusedRowHandle = i
                                    If Con.State = ConnectionState.Open Then Con.Close()
                                    Msg.Mesaj("(" & KasKarsiKod & ") Belirtmiş Olduğunuz Muhasebe Hesabının Alt Seviyesi Mevcut ...", True)
                                    Exit Sub
                                Else
                                    ReadSc.Close()
                                End If
                            Else
                                ReadSc.Close()
                                If Msg.Sor("(" & KasKarsiKod & ") Belirtmiş Olduğunuz Muhasebe Hesabı Tabloda Kayıtlı Değil." & vbCrLf &
                                           "Bu Durumda Muhasebe Bağlantısı Yapılmaz." & vbCrLf &
                                           "Yinede Kasa Fişi Kayıt İşlemine Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                                    MuhasebeFlag = False
                                Else
                                    GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARMUHKOD")
                                    GridViewKasaFisHar.FocusedRowHandle = i
                                    If Con.State = ConnectionState.Open Then Con.Close()
                                    Exit Sub
                                End If

                            End If

                        ElseIf MuhasebeFlag And KasKarsiKod = "" And IslemTip <> "" And KasKarsiFlag Then
                            Msg.Mesaj("Karşı Kasa Kartına Ait Muhasebe Hesabı Bulanamadı ....", True)
                            GridViewKasaFisHar.FocusedColumn = GridViewKasaFisHar.Columns("KASHARKASKOD")
                            GridViewKasaFisHar.FocusedRowHandle = i
                            Exit Sub
                        End If
                    Next

                Else
                    SelectCmdRead.Close()
                    If Msg.Sor("Dikkat Kasa Fiş Parametrelerinde Belirtilen Muhasebe Fiş Tipi Bulunamadı." & vbCrLf &
                                "Bu Durumda Muhasebe Fiş Kaydı Yapılmayacak." & vbCrLf &
                                "Yinede Kasa Fiş Kaydına Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                        MuhasebeFlag = False
                    Else
                        If Con.State = ConnectionState.Open Then Con.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' This is the last confirmation before any write. Any answer other than OK closes the
            ' connection and leaves.
            If Msg.Sor(Msg.AskSave, False) = Windows.Forms.DialogResult.OK Then

            Else
                If Con.State = ConnectionState.Open Then Con.Close()
                Exit Sub
            End If

            ' Parameters from the last lookup are cleared. The transaction is attached to the same
            ' command that ManageKasa receives below, because SqlClient requires a command on a
            ' connection with a pending local transaction to carry that transaction.
            SelectCmd.Parameters.Clear()
            SelectCmd.Connection = Con
            Dim Tran As SqlTransaction = Con.BeginTransaction
            SelectCmd.Transaction = Tran

            Try

                ' KasaGrup carries the single voucher header. The header's KASAHARLIST points at
                ' the line list built below.
                Dim KasaGrup As New List(Of ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup.KASAFIS)
                Dim KasaHarList As New List(Of ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup.KASAHAR)

                Dim Manage As JalbeRex.rObredex.Data.Eta.Manage.ManageKasa
                Dim Result As List(Of JalbeRex.rObredex.Data.Eta.Manage.ManageKasa.IResult)

                ' The lines are rebuilt from the DataRows behind the grid, after both passes have
                ' written the KASHAREKCHAR columns.
                For i = 0 To GridViewKasaFisHar.DataRowCount - 1
                    Dim Dr As DataRow = GridViewKasaFisHar.GetDataRow(i)

                    Dim IslemTip As String = Dr("KASHARISTIPNO").ToString.Trim
                    Dim BorcTutar As Decimal = If(Dr("KASHARBORC").ToString.Trim = "", 0, Dr("KASHARBORC").ToString.Trim)
                    Dim AlacakTutar As Decimal = If(Dr("KASHARALACAK").ToString.Trim = "", 0, Dr("KASHARALACAK").ToString.Trim)
                    Dim CariKod As String = Dr("KASHARCARKOD").ToString.Trim

                    ' Only rows with an operation type become lines. The first pass already
                    ' refused filled rows without one, so only blank rows are dropped here.
                    If IslemTip <> "" Then


                        ' A non-zero debit gives GCFLAG 1 with the debit as the amount; otherwise
                        ' GCFLAG is 2 with the credit. For example, debit 0 and credit 250 give 2
                        ' and 250. When the header cash code box is visible, its code and name
                        ' replace the row's, and the counter boxes do the same. KASHARISTIPKOD
                        ' comes from dtislemler by ISLEMNO. If no row matches, an exception is
                        ' raised and the inner Catch rolls the transaction back.
                        KasaHarList.Add(New ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup.KASAHAR With
                                     {
                                         .KASHARTAR = Cv.StringToDate(Dr("KASHARTAR").ToString),
                                         .KASHARREFNO = Cv.StringToInteger(Dr("KASHARREFNO").ToString),
                                         .KASHARTIPI = Cv.StringToInteger(Dr("KASHARTIPI").ToString),
                                         .KASHARKAYONC = Cv.StringToInteger(Dr("KASHARKAYONC").ToString),
                                         .KASHAROZELFIS = Cv.StringToInteger(Dr("KASHAROZELFIS").ToString),
                                         .KASHARKAYNAK = Cv.StringToInteger(Dr("KASHARKAYNAK").ToString),
                                         .KASHARGCFLAG = If(BorcTutar <> 0, 1, 2),
                                         .KASHARKARREFNO = Cv.StringToInteger(Dr("KASHARKARREFNO").ToString),
                                         .KASHARMUHREFNO = Cv.StringToInteger(Dr("KASHARMUHREFNO").ToString),
                                         .KASHARKASKOD = If(txtkasfiskod.Visible = False, Dr("KASHARKASKOD").ToString, txtkasfiskod.Text.Trim),
                                         .KASHARKASADI = If(txtkasfiskod.Visible = False, Dr("KASHARKASADI").ToString, txtkasfisad.Text.Trim),
                                         .KASHARKASKARSIKOD = If(txtKasFisKarKod.Visible = False, Dr("KASHARKASKARSIKOD").ToString, txtKasFisKarKod.Text.Trim),
                                         .KASHARKASKARSIADI = If(txtKasFisKarAd.Visible = False, Dr("KASHARKASKARSIADI").ToString, txtKasFisKarAd.Text.Trim),
                                         .KASHARISTIPNO = Cv.StringToInteger(Dr("KASHARISTIPNO").ToString),
                                         .KASHARISTIPKOD = dtislemler.Select("ISLEMNO=" & Cv.StringToInteger(Dr("KASHARISTIPNO").ToString))(0)("ISLEMKOD2").ToString,
                                         .KASHARCARKOD = If(TipGenel.KASGENFTKARSI = 1, "", Dr("KASHARCARKOD").ToString),
                                         .KASHARCARUNVAN = If(TipGenel.KASGENFTKARSI = 1, "", Dr("KASHARCARUNVAN").ToString),
                                         .KASHARMUHKOD = Dr("KASHARMUHKOD").ToString,
                                         .KASHARMUHADI = Dr("KASHARMUHADI").ToString,
                                         .KASHAREVRAKNO = Dr("KASHAREVRAKNO").ToString,
                                         .KASHARACIKLAMA = Dr("KASHARACIKLAMA").ToString,
                                         .KASHARTUTAR = If(BorcTutar <> 0, BorcTutar, AlacakTutar),
                                         .KASHARDOVKOD = Dr("KASHARDOVKOD").ToString,
                                         .KASHARDOVTUR = Dr("KASHARDOVTUR").ToString,
                                         .KASHARDOVTUTAR = Cv.StringToDecimal(Dr("KASHARDOVTUTAR").ToString),
                                         .KASHARDOVKOD2 = Dr("KASHARDOVKOD2").ToString,
                                         .KASHARDOVTUR2 = Dr("KASHARDOVTUR2").ToString,
                                         .KASHARDOVTUTAR2 = Cv.StringToDecimal(Dr("KASHARDOVTUTAR2").ToString),
                                         .KASHAROZKOD = Dr("KASHAROZKOD").ToString,
                                         .KASHARACIKLAMA1 = Dr("KASHARACIKLAMA1").ToString,
                                         .KASHARACIKLAMA2 = Dr("KASHARACIKLAMA2").ToString,
                                         .KASHARACIKLAMA3 = Dr("KASHARACIKLAMA3").ToString,
                                         .KASHARMASMER = Dr("KASHARMASMER").ToString,
                                         .KASHARMAKKDVYUZ = Cv.StringToDecimal(Dr("KASHARMAKKDVYUZ").ToString),
                                         .KASHARMAKKDVTUTAR = Cv.StringToDecimal(Dr("KASHARMAKKDVTUTAR").ToString),
                                         .KASHARMAKKDVMUHKOD = Dr("KASHARMAKKDVMUHKOD").ToString,
                                         .KASHARMAKSTPYUZ = Cv.StringToDecimal(Dr("KASHARMAKSTPYUZ").ToString),
                                         .KASHARMAKSTPTUTAR = Cv.StringToDecimal(Dr("KASHARMAKSTPTUTAR").ToString),
                                         .KASHARMAKSTPMUHKOD = Dr("KASHARMAKSTPMUHKOD").ToString,
                                         .KASHARMAKFONYUZ = Cv.StringToDecimal(Dr("KASHARMAKFONYUZ").ToString),
                                         .KASHARMAKFONTUTAR = Cv.StringToDecimal(Dr("KASHARMAKFONTUTAR").ToString),
                                         .KASHARMAKFONMUHKOD = Dr("KASHARMAKFONMUHKOD").ToString,
                                         .KASHARTOPCARREFNO = Cv.StringToInteger(Dr("KASHARTOPCARREFNO").ToString),
                                         .KASHARTOPREFNO = Cv.StringToInteger(Dr("KASHARTOPREFNO").ToString),
                                         .KASHARNETTUTAR = Cv.StringToDecimal(Dr("KASHARNETTUTAR").ToString),
                                         .KASHAREKCHAR1 = Dr("KASHAREKCHAR1").ToString,
                                         .KASHAREKCHAR2 = Dr("KASHAREKCHAR2").ToString,
                                         .KASHAREKINT1 = Cv.StringToInteger(Dr("KASHAREKINT1").ToString),
                                         .KASHAREKINT2 = Cv.StringToInteger(Dr("KASHAREKINT2").ToString),
                                         .KASHAREKDATE1 = Cv.StringToDate(Dr("KASHAREKDATE1").ToString),
                                         .KASHAREKDATE2 = Cv.StringToDate(Dr("KASHAREKDATE2").ToString),
                                         .KASHAREKTUT1 = Cv.StringToDecimal(Dr("KASHAREKTUT1").ToString),
                                         .KASHAREKTUT2 = Cv.StringToDecimal(Dr("KASHAREKTUT2").ToString),
                                         .KASHAREKMIK1 = Cv.StringToDecimal(Dr("KASHAREKMIK1").ToString),
                                         .KASHAREKMIK2 = Cv.StringToDecimal(Dr("KASHAREKMIK2").ToString),
                                         .KASHAREKDOVTUT1 = Cv.StringToDecimal(Dr("KASHAREKDOVTUT1").ToString),
                                         .KASHAREKDOVTUT2 = Cv.StringToDecimal(Dr("KASHAREKDOVTUT2").ToString),
                                         .KASHAREKORAN1 = Cv.StringToDecimal(Dr("KASHAREKORAN1").ToString),
                                         .KASHAREKORAN2 = Cv.StringToDecimal(Dr("KASHAREKORAN2").ToString),
                                         .KASHARDOVKUR = Cv.StringToDecimal(Dr("KASHARDOVKUR").ToString),
                                         .KASHARDOVKUR2 = Cv.StringToDecimal(Dr("KASHARDOVKUR2").ToString),
                                         .KASHARVADETAR = Cv.StringToDate(Dr("KASHARVADETAR").ToString),
                                         .KASHARODEREFNO = Cv.StringToInteger(Dr("KASHARODEREFNO").ToString),
                                         .KASHARODESIRANO = Cv.StringToInteger(Dr("KASHARODESIRANO").ToString),
                                         .KASHARDISTIP = Cv.StringToInteger(Dr("KASHARDISTIP").ToString),
                                         .KASHARDISKOD = Dr("KASHARDISKOD").ToString
                                         }
                                )

                    End If
                Next

                ' Totals are sent as 0 and the date comes from the form box. RefNo is 0 for a new
                ' voucher. KarsiRefNo comes from the stored header for an existing voucher. An
                ' empty exchange rate box gives 0.
                KasaGrup.Add(New ObredexCommon.Obredex.Data.Eta.Models.ModelKasaGrup.KASAFIS With
                             {
                                 .KASFISISYKOD = txtkasfisisyeri.Text.Trim,
                                 .KASFISACIKLAMA1 = txtkasfisaciklama1.Text.Trim,
                                 .KASFISACIKLAMA2 = txtkasfisaciklama2.Text.Trim,
                                 .KASFISACIKLAMA3 = txtkasfisaciklama3.Text.Trim,
                                 .KASFISEVRAKNO1 = txtkasfisevrakno1.Text.Trim,
                                 .KASFISEVRAKNO2 = txtkasfisevrakno2.Text.Trim,
                                 .KASFISEVRAKNO3 = txtkasfisevrakno3.Text.Trim,
                                 .KASFISDOVKOD = txtkasfisdovkod.Text.Trim,
                                 .KASFISALACAKTOP = 0,
                                 .KASFISBORCTOP = 0,
                                 .KASFISDOVALACAKTOP = 0,
                                 .KASFISDOVBORCTOP = 0,
                                 .KASFISDOVKUR = If(txtkasfisdovkur.EditValue Is Nothing, 0D, CDec(txtkasfisdovkur.EditValue)),
                                 .KASFISHAZKOD = txtkasfishazkod.Text.Trim,
                                 .KASFISHAZNOT = txtkasfishazaciklama.Text.Trim,
                                 .KASFISHAZTAR = Cv.StringToDate(txtkasfishaztar.EditValue),
                                 .KASFISKAYNAK = Cv.StringToInteger(txtkasfiskaynak.EditValue),
                                 .KASFISKONTKOD = txtkasfiskontrolkod.Text.Trim,
                                 .KASFISKONTNOT = txtkasfiskontrolaciklama.Text.Trim,
                                 .KASFISMASMER = txtkasfismasmer.Text.Trim,
                                 .KASFISOZKOD1 = txtkasfisozkod1.Text.Trim,
                                 .KASFISOZKOD2 = txtkasfisozkod2.Text.Trim,
                                 .KASFISOZKOD3 = txtkasfisozkod3.Text.Trim,
                                 .KASFISTIPI = TipFis.KASFTNO,
                                 .KASFISONAYKOD = txtkasfisonaykod.Text.Trim,
                                 .KASFISKONTTAR = Cv.StringToDate(txtkasfiskontroltar.EditValue),
                                 .KASFISONAYNOT = txtkasfisonayaciklama.Text.Trim,
                                 .KASFISTAR = Cv.StringToDate(txtkasfistar.EditValue),
                                 .KASFISONAYTAR = Cv.StringToDate(txtkasfisonaytar.EditValue),
                                 .KASFISSEVNO = Cv.StringToInteger(txtkasfissevno.Text.Trim),
                                 .KASFISKASKOD = txtkasfiskod.Text.Trim,
                                 .KASFISKASADI = txtkasfisad.Text.Trim,
                                 .KASFISKASKARSIKOD = txtKasFisKarKod.Text.Trim,
                                 .KASFISKASKARSIADI = txtKasFisKarAd.Text.Trim,
                                 .KASFISREFNO = RefNo,
                                 .KASFISKARREFNO = KarsiRefNo,
                                 .KASFISDOVTAR = Cv.StringToDate(txtkasfisdovtar.EditValue),
                                 .KASFISDOVTUR = txtkasfisdovtur.Text.Trim,
                                 .KASAHARLIST = KasaHarList
                                 }
                                )

                ' The manager is built on the transactional command, with MasterName and KulKod.
                Manage = New JalbeRex.rObredex.Data.Eta.Manage.ManageKasa(SelectCmd, MasterName, KulKod)
                Result = Manage.InsertKasaFis(KasaGrup)

                ' The commit comes only after InsertKasaFis returns a result. Any exception it throws
                ' lands in the inner Catch, which rolls the whole voucher back, as does no result.
                If Result IsNot Nothing Then Tran.Commit() Else Tran.Rollback()

                ' The first result returns the document number and reference numbers, and they are
                ' written into the form. Saving the same form again therefore follows the
                ' existing-voucher path with a non-zero RefNo.
                If Result IsNot Nothing Then
                    txtkasfisevrakno1.Text = Result(0).EvrakNo
                    txtkasfisrefno.Text = Result(0).RefNo
                    txtkasfiskarsirefno.Text = Result(0).KarRefNo
                    txtkasfismuhrefno.Text = Result(0).MuhRefNo
                    txtkasfistopcarrefno.Text = Result(0).CarRefNo

                    ' The voucher's level becomes the saving user's level, the value that the
                    ' level check at the start of a later save compares against.
                    txtkasfissevno.Text = KulSevNo.ToString
                    ' The window title shows the voucher type code and the new reference number.
                    Me.Text = "Kasa Fiş (" & TipFis.KASFTKOD.ToString & ")(" & txtkasfisrefno.Text.Trim & ")"
                    bekle = False
                    If Con.State = ConnectionState.Open Then Con.Close()
                    Msg.Mesaj(Msg.Saved, False)

                    ' Save-and-new shows FrmKasaFisTipList and opens a new FrmKasaFis for the
                    ' chosen voucher type through Yeni_kasa_fisi. This form stays open. Cancelling
                    ' the type list just leaves.
                    If e.Item.Name = btnKaydetYeni.Name Then
                        Dim Frm As New FrmKasaFisTipList
                        If Frm.ShowDialog = DialogResult.OK Then
                            Dim TipNo As Integer = Frm.Result(0).FisTipNo
                            Dim FrmNewFis As New FrmKasaFis
                            FrmNewFis.Yeni_kasa_fisi(TipNo)
                            FrmNewFis.Show()
                        Else
                            Exit Sub
                        End If
                    Else
                        ' A plain save passes the header cash code to KasaBakiye.
                        KasaBakiye(txtkasfiskod.Text.Trim)
                    End If

                Else
                    ' With no result the transaction has already been rolled back, so nothing of
                    ' this voucher is stored.
                    Msg.Mesaj("Kasa Fişi Oluşturulamadı ...", True)
                End If

            Catch ex As Exception
                ' This Catch also receives exceptions raised after the commit, for example while
                ' opening the next voucher form. Rollback then throws on the finished transaction,
                ' and the empty inner Catch keeps that from replacing the error being reported.
                Try
                    Tran.Rollback()
                Catch exx As Exception

                End Try
                If Con.State = ConnectionState.Open Then Con.Close()
                Msg.Hata(ex)
            End Try

        Catch ex As Exception
            ' Errors from the validation stage land here, such as non-numeric text in the
            ' reference, level or amount fields.
            If Con.State = ConnectionState.Open Then Con.Close()
            Msg.Hata(ex)
        Finally
            ' Every exit, including the refusals above, leaves the call's connection (and any reader on it) closed.
            If Con.State = ConnectionState.Open Then Con.Close()
        End Try

    End Sub

End Class
