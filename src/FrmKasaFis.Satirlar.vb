' Code-behind for the line grid of a cash voucher form. Each time a line cell is edited, the grid
' event sends the change to yantopla. For account, customer and cash-card code columns, yantopla
' resolves the typed text against the company database and fills in the matching name. Debit and
' credit on a line are kept exclusive, and the summary totals grid is rebuilt after every edit.
' All lookups share the form's Baglan connection, which each method closes and reopens. The
' Kolonbekle flag mutes the change handler while the code writes cells itself. GizleGoster sets
' which header fields, grid columns and ribbon items are visible, based on the voucher-type
' settings in TipGenel.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPivotGrid
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon
Imports ObredexForms
Imports ObredexMuhasebeForms
Imports ObredexCariForms
Partial Public Class FrmKasaFis
    Inherits RibbonForm

    ''' <summary>
    ''' Sets what is visible from three settings: the KASGENFTKARSI voucher-type flag, the
    ''' customer-module switch in Config(0), and the KASGENFTNO/KASGENFTKAYONC pair. The
    ''' colKasKarsi* currency and counter-cash columns end up hidden in every branch.
    ''' </summary>
    Private Sub GizleGoster()
        Try
            ' With KASGENFTKARSI = 1 the header shows both the cash code/name and the counter cash
            ' code/name. The per-line cash and customer columns are hidden, and so are the
            ' customer ribbon items.
            If TipGenel.KASGENFTKARSI = 1 Then
                txtKasFisKarAd.Visible = True
                txtKasFisKarKod.Visible = True
                lblFisKarAd.Visible = True
                lblFisKarKod.Visible = True
                lblFisAd.Visible = True
                txtkasfisad.Visible = True
                lblFisKod.Visible = True
                txtkasfiskod.Visible = True

                ' Setting ShowInCustomizationForm to False also removes the column from the grid's
                ' column chooser, so the user cannot bring it back at run time.
                colKasKarsiDovKod.Visible = False
                colKasKarsiDovKod.OptionsColumn.ShowInCustomizationForm = False

                colKasKarsiDovKur.Visible = False
                colKasKarsiDovKur.OptionsColumn.ShowInCustomizationForm = False
                colKasKarsiDovTur.Visible = False
                colKasKarsiDovTur.OptionsColumn.ShowInCustomizationForm = False

                colKasKarsiDovTut.Visible = False
                colKasKarsiDovTut.OptionsColumn.ShowInCustomizationForm = False
                colKasKarsiKasKod.Visible = False
                colKasKarsiKasKod.OptionsColumn.ShowInCustomizationForm = False
                colKasKarsiKasAdi.Visible = False
                colKasKarsiKasAdi.OptionsColumn.ShowInCustomizationForm = False



                colKasCarKod.Visible = False
                colKasCarUnvan.Visible = False
                colKasCarKod.OptionsColumn.ShowInCustomizationForm = False
                colKasCarUnvan.OptionsColumn.ShowInCustomizationForm = False
                colKasHarKasKod.Visible = False
                colKasHarKasKod.OptionsColumn.ShowInCustomizationForm = False
                colKasHarKasAd.Visible = False
                colKasHarKasAd.OptionsColumn.ShowInCustomizationForm = False
                BarHeaderItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnYeniMusteriKarti.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnSeciliMusteriBilgileri.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnSeciliMusteriEkstresi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


            Else

                ' Customer columns and customer ribbon buttons are offered only when the customer
                ' module is enabled in the first Config entry.
                If ObredexCommon.Islemler.Config(0).MdlCari = True Then
                    BarHeaderItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    BarHeaderItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    btnYeniMusteriKarti.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    btnSeciliMusteriBilgileri.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    btnSeciliMusteriEkstresi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    colKasCarKod.Visible = True
                    colKasCarUnvan.Visible = True
                    colKasCarKod.OptionsColumn.ShowInCustomizationForm = True
                    colKasCarUnvan.OptionsColumn.ShowInCustomizationForm = True

                Else
                    BarHeaderItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    BarHeaderItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    btnYeniMusteriKarti.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    btnSeciliMusteriBilgileri.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    btnSeciliMusteriEkstresi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    colKasCarKod.Visible = False
                    colKasCarUnvan.Visible = False
                    colKasCarKod.OptionsColumn.ShowInCustomizationForm = False
                    colKasCarUnvan.OptionsColumn.ShowInCustomizationForm = False
                End If
                ' Both flags must be 1 for this branch. The cash card then moves from the header
                ' to each line: the header cash fields are hidden and the line cash columns are
                ' shown. In every other case the header cash code/name is shown and the line cash
                ' columns are hidden.
                If TipGenel.KASGENFTNO = 1 And TipGenel.KASGENFTKAYONC = 1 Then
                    lblFisAd.Visible = False
                    txtkasfisad.Visible = False
                    lblFisKod.Visible = False
                    txtkasfiskod.Visible = False

                    txtKasFisKarAd.Visible = False
                    txtKasFisKarKod.Visible = False
                    lblFisKarAd.Visible = False
                    lblFisKarKod.Visible = False

                    colKasKarsiDovKod.Visible = False
                    colKasKarsiDovKod.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiDovKur.Visible = False
                    colKasKarsiDovKur.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiDovTur.Visible = False
                    colKasKarsiDovTur.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiDovTut.Visible = False
                    colKasKarsiDovTut.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiKasKod.Visible = False
                    colKasKarsiKasKod.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiKasAdi.Visible = False
                    colKasKarsiKasAdi.OptionsColumn.ShowInCustomizationForm = False
                    colKasHarKasKod.Visible = True
                    colKasHarKasKod.OptionsColumn.ShowInCustomizationForm = True
                    colKasHarKasAd.Visible = True
                    colKasHarKasAd.OptionsColumn.ShowInCustomizationForm = True
                Else
                    lblFisAd.Visible = True
                    txtkasfisad.Visible = True
                    lblFisKod.Visible = True
                    txtkasfiskod.Visible = True
                    txtKasFisKarAd.Visible = False
                    txtKasFisKarKod.Visible = False
                    lblFisKarAd.Visible = False
                    lblFisKarKod.Visible = False
                    colKasKarsiDovKod.Visible = False
                    colKasKarsiDovKod.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiDovKur.Visible = False
                    colKasKarsiDovKur.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiDovTur.Visible = False
                    colKasKarsiDovTur.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiDovTut.Visible = False
                    colKasKarsiDovTut.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiKasKod.Visible = False
                    colKasKarsiKasKod.OptionsColumn.ShowInCustomizationForm = False
                    colKasKarsiKasAdi.Visible = False
                    colKasKarsiKasAdi.OptionsColumn.ShowInCustomizationForm = False
                    colKasHarKasKod.Visible = False
                    colKasHarKasKod.OptionsColumn.ShowInCustomizationForm = False
                    colKasHarKasAd.Visible = False
                    colKasHarKasAd.OptionsColumn.ShowInCustomizationForm = False
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the special-code list for cash lines in the cash module. On OK it writes the first
    ''' selected code into the focused line.
    ''' </summary>
    Private Sub secozkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secozkod.ButtonClick
        Try
            Dim _Form = New FrmListOzkod(ObredexCommon.Obredex.Enums.Nesneler.KasaHar, Moduller.Kasa)

            If _Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The write is not wrapped in Kolonbekle, so it also raises CellValueChanged.
                ' yantopla matches no branch for KASHAROZKOD and only recomputes the totals.
                GridViewKasaFisHar.SetFocusedRowCellValue("KASHAROZKOD", _Form.Result(0).OzKod)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Picks a ledger account from the account list and writes its first result's code and name
    ''' straight into the focused line.
    ''' </summary>
    Private Sub secmuhkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secmuhkod.ButtonClick
        Try
            Dim getir As New FrmListMuhasebe(True)
            If getir.ShowDialog = DialogResult.OK Then

                GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHKOD", getir.Result(0).HesKod)
                GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHADI", getir.Result(0).HesAdi)

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Entry point for every line edit. Cell writes made by the lookup methods raise this event
    ''' again, so those writes set Kolonbekle to True to skip the reprocessing.
    ''' </summary>
    Private Sub GridViewKasaFisHar_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles GridViewKasaFisHar.CellValueChanged
        Try
            If Kolonbekle = False Then
                yantopla(sender, e)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the column-specific lookup for the edited cell, then always calls Kasa_alttoplam. The
    ''' column checks are separate Ifs, and each matches at most one field name. Exceptions reset
    ''' Kolonbekle and close the shared connection so a failed lookup cannot leave the grid muted or
    ''' the connection open.
    ''' </summary>
    Sub yantopla(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)
        Try
            Dim sayac As Integer
            ' Ledger account column. Empty text clears the account name. Any other text is
            ' searched against code plus name of the accounts.
            If e.Column.FieldName = "KASHARMUHKOD" Then
                If e.Value.ToString.Trim = "" Then
                    ' This write is not guarded by Kolonbekle. It re-enters yantopla for
                    ' KASHARMUHADI, which matches no branch and only recalculates the totals.
                    GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHADI", "")
                Else
                    ' Baglan is shared by the whole form, so it is closed if a previous step left
                    ' it open before being reopened for this query.
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim komut = New SqlCommand
                    komut.Connection = Baglan
                    ' The search string is matched anywhere inside "code name" through LIKE '%…%'.
                    ' The company database name is prefixed to the table, so lookups go to the
                    ' active company.
                    komut.CommandText = "select COUNT(*) FROM " & Islemler.SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD + ' '+ MUHADI1 LIKE '%'+@ara+'%'"
                    ' A typed * becomes the SQL wildcard %. For example "100*KASA" becomes
                    ' "100%KASA", which matches an account whose code starts with 100 and whose
                    ' name contains KASA.
                    komut.Parameters.AddWithValue("@ara", Replace(e.Value.ToString.Trim, "*", "%"))

                    sayac = komut.ExecuteScalar()
                    ' Only an exact single hit is resolved silently. The same LIKE query with TOP
                    ' 1 returns that one code, and KasaMuhGetir then fills code and name from an
                    ' exact-code read.
                    If sayac = 1 Then
                        komut.CommandText = "select top 1 MUHKOD FROM " & Islemler.SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD + ' '+ MUHADI1 LIKE '%'+@ara+'%'"

                        Dim sorgu = komut.ExecuteScalar.ToString.Trim
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        ' The connection is closed before the call even though KasaMuhGetir closes
                        ' and reopens it itself, so no open state carries over between the two.
                        KasaMuhGetir(sorgu)
                    Else
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        ' Zero or several accounts open the picker, prefilled with the typed text;
                        ' with none chosen, the name of an earlier account is cleared.
                        Dim getir = New FrmListMuhasebe(True)
                        getir.txtAra.Text = e.Value.ToString.Trim
                        If getir.ShowDialog = DialogResult.OK Then
                            KasaMuhGetir(getir.Result(0).HesKod)
                        Else
                            GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHADI", "")
                        End If
                    End If

                End If

            End If

            ' Customer column. It follows the same count-then-resolve pattern against the customer
            ' cards, and KasaCariGetir fills the line.
            If e.Column.FieldName = "KASHARCARKOD" Then

                If e.Value.ToString = "" Then
                    ' Kolonbekle stays True while the title is cleared, so the write does not
                    ' trigger another pass through yantopla.
                    Kolonbekle = True
                    GridViewKasaFisHar.SetFocusedRowCellValue("KASHARCARUNVAN", "")
                    Kolonbekle = False
                Else

                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim komut = New SqlCommand
                    komut.Connection = Baglan

                    komut.CommandText = "select COUNT(*) FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE CARKOD + ' '+ CARUNVAN LIKE '%'+@ara+'%'"
                    komut.Parameters.AddWithValue("@ara", Replace(e.Value.ToString.Trim, "*", "%"))

                    sayac = komut.ExecuteScalar()
                    If sayac = 1 Then
                        komut.CommandText = "select top 1 CARKOD FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE CARKOD + ' '+ CARUNVAN LIKE '%'+@ara+'%'"

                        Dim sorgu = komut.ExecuteScalar.ToString.Trim
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        KasaCariGetir(sorgu)
                    Else
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        ' With zero or several matches the customer list opens, prefilled with the
                        ' typed text. Cancelling leaves the typed code and the existing title as
                        ' they are.
                        Dim getir = New FrmListCarKart(True)
                        getir.txtAra.Text = e.Value.ToString.Trim
                        If getir.ShowDialog = DialogResult.OK Then

                            KasaCariGetir(getir.Result(0).CarKod)

                        End If
                    End If

                End If
            End If
            ' The cash card and counter cash card columns share one lookup. The nesne argument
            ' passed on ("kashar" or "kashar2") decides which code/name pair kasagetir_finans
            ' writes.
            If e.Column.FieldName = "KASHARKASKOD" Or e.Column.FieldName = "KASHARKASKARSIKOD" Then
                ' The empty check reads the cell back from the focused row, while the search below
                ' uses e.Value. Emptying the code clears only the matching name column.
                If GridViewKasaFisHar.GetFocusedRowCellValue(e.Column).ToString.Trim = "" Then
                    Kolonbekle = True
                    If e.Column.FieldName = "KASHARKASKOD" Then
                        GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASADI", "")
                    Else
                        GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASKARSIADI", "")
                    End If

                    Kolonbekle = False
                Else
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim komut = New SqlCommand
                    komut.Connection = Baglan

                    komut.CommandText = "select COUNT(*) FROM " & Islemler.SirketName & "..KASAKART WITH(NOLOCK) WHERE KASKOD + ' '+ KASADI LIKE '%'+@ara+'%'"
                    komut.Parameters.AddWithValue("@ara", Replace(e.Value.ToString.Trim, "*", "%"))

                    sayac = komut.ExecuteScalar()
                    If sayac = 1 Then
                        komut.CommandText = "select top 1 KASKOD FROM " & Islemler.SirketName & "..KASAKART WITH(NOLOCK) WHERE KASKOD + ' '+ KASADI LIKE '%'+@ara+'%'"

                        Dim sorgu = komut.ExecuteScalar.ToString.Trim
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        ' A single match is written through kasagetir_finans, which also replaces
                        ' the typed text with the stored, trimmed code.
                        kasagetir_finans(sorgu, If(e.Column.FieldName = "KASHARKASKOD", "kashar", "kashar2"))
                    Else
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        ' This picker opens with no search text, so the user starts from the full
                        ' cash card list.
                        Dim getir = New FrmListKasaKart(True)
                        If getir.ShowDialog = DialogResult.OK Then
                            kasagetir_finans(getir.Result(0).KasKod.ToString, If(e.Column.FieldName = "KASHARKASKOD", "kashar", "kashar2"))
                        End If
                    End If

                End If

            End If
            ' Debit and credit are exclusive on a line. A non-zero debit zeroes the credit. That
            ' write re-enters yantopla with KASHARALACAK = 0, which fails the <> 0 test, so the
            ' chain stops there. An empty cell counts as 0.
            If e.Column.FieldName = "KASHARBORC" Then
                Dim borc As Decimal = If(e.Value.ToString.Trim = "", 0, CDec(e.Value))
                If borc <> 0 Then
                    GridViewKasaFisHar.SetFocusedRowCellValue("KASHARALACAK", 0)
                End If
            End If
            If e.Column.FieldName = "KASHARALACAK" Then
                Dim alacak As Decimal = If(e.Value.ToString.Trim = "", 0, CDec(e.Value))
                If alacak <> 0 Then
                    GridViewKasaFisHar.SetFocusedRowCellValue("KASHARBORC", 0)
                End If
            End If
            ' The totals are rebuilt after every edit, including edits that only fill a name
            ' column.
            Kasa_alttoplam()

        Catch ex As Exception
            Kolonbekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one cash card by exact code and writes its code and name to the target chosen by
    ''' nesne: the header cash fields, the header counter fields, or either cash column pair on the
    ''' focused line. Any other nesne value does nothing and only closes the connection.
    ''' </summary>
    Sub kasagetir_finans(ByVal kaskod As String, ByVal nesne As String)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut = New SqlCommand
            komut.Connection = Baglan
            If nesne = "kaskod" Or nesne = "kaskod2" Or nesne = "kashar" Or nesne = "kashar2" Then
                komut.CommandText = "select top 1 * from " & Islemler.SirketName & "..KASAKART WITH(NOLOCK) WHERE KASKOD=@kaskod"
                komut.Parameters.AddWithValue("@kaskod", kaskod)


                Dim oku = komut.ExecuteReader
                If oku.Read Then
                    ' The stored code replaces the argument, so the fields receive the card's own
                    ' trimmed spelling and not the user's input.
                    kaskod = oku("KASKOD").ToString.Trim
                    Dim kasad = oku("KASADI").ToString.Trim

                    ' The reader is closed before any cell is written and before KasaBakiye runs,
                    ' so the shared connection carries no open reader into later commands.
                    oku.Close()
                    Select Case nesne
                        Case "kaskod"
                            txtkasfiskod.Text = kaskod
                            txtkasfisad.Text = kasad
                        Case "kaskod2"
                            txtKasFisKarKod.Text = kaskod
                            txtKasFisKarAd.Text = kasad
                        Case "kashar"
                            ' Grid writes are bracketed by Kolonbekle so that setting the cash
                            ' code does not start another search on the value just resolved.
                            Kolonbekle = True
                            GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASKOD", kaskod)
                            GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASADI", kasad)
                            Kolonbekle = False
                        Case "kashar2"
                            Kolonbekle = True
                            GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASKARSIKOD", kaskod)
                            GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASKARSIADI", kasad)
                            Kolonbekle = False
                    End Select

                End If
                ' KasaBakiye runs even when no card matched. In that case it receives the code as
                ' it was passed in.
                KasaBakiye(kaskod)
            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates the two-row summary from all data rows. Empty cells count as zero.
    ''' </summary>
    Sub Kasa_alttoplam()
        Try
            Dim borc As Decimal = 0
            Dim alacak As Decimal = 0
            Dim carborc As Decimal = 0
            Dim caralacak As Decimal = 0
            Dim yonher As Integer = 0
            For i As Integer = 0 To GridViewKasaFisHar.DataRowCount - 1
                ' yonher classifies a line: 1 when its debit is zero, 2 when its debit is non-zero
                ' and its credit is zero, otherwise 0. For example, debit 0 and credit 100 give 1,
                ' and debit 100 and credit 0 give 2.
                If If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARBORC").ToString.Trim = "", 0, CDec(GridViewKasaFisHar.GetRowCellValue(i, "KASHARBORC").ToString.Trim)) = 0 Then 'Cari Yön Borç
                    yonher = 1
                ElseIf If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARALACAK").ToString.Trim = "", 0, CDec(GridViewKasaFisHar.GetRowCellValue(i, "KASHARALACAK").ToString.Trim)) = 0 Then 'Cari Yön Alacak
                    yonher = 2
                Else
                    yonher = 0
                End If
                ' The local-currency totals add every line's debit and credit regardless of
                ' yonher.
                borc = borc + If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARBORC").ToString.Trim = "", 0, CDec(GridViewKasaFisHar.GetRowCellValue(i, "KASHARBORC").ToString.Trim))
                alacak = alacak + If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARALACAK").ToString.Trim = "", 0, CDec(GridViewKasaFisHar.GetRowCellValue(i, "KASHARALACAK").ToString.Trim))

                ' The currency amount KASHARDOVTUTAR goes into caralacak for yonher 2 and into
                ' carborc for yonher 1. With yonher 0 it is not counted. For example, debit 0,
                ' credit 100 and currency 50 add 50 to carborc.
                If yonher = 2 Then
                    caralacak = caralacak + If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARDOVTUTAR").ToString.Trim = "", 0, CDec(GridViewKasaFisHar.GetRowCellValue(i, "KASHARDOVTUTAR").ToString.Trim))
                ElseIf yonher = 1 Then
                    carborc = carborc + If(GridViewKasaFisHar.GetRowCellValue(i, "KASHARDOVTUTAR").ToString.Trim = "", 0, CDec(GridViewKasaFisHar.GetRowCellValue(i, "KASHARDOVTUTAR").ToString.Trim))
                End If

            Next

            ' The table is cleared and refilled on each call, so its rows always reflect the
            ' current grid and never accumulate.
            dttoplam.Rows.Clear()

            ' Totals are stored as strings: two decimals for the TL row and four for the Döviz
            ' row. In the Döviz row, caralacak is placed in the second column and carborc in the
            ' third.
            dttoplam.Rows.Add("TL", borc.ToString("n2"), alacak.ToString("n2"))
            dttoplam.Rows.Add("Döviz", caralacak.ToString("n4"), carborc.ToString("n4"))

            GridControl3.DataSource = dttoplam

        Catch ex As Exception

            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a ledger account by exact code and writes its code and first name into the focused
    ''' line. If nothing is found, the line is left unchanged. It is called from yantopla after a
    ''' single search hit or a picker choice.
    ''' </summary>
    Public Sub KasaMuhGetir(ByVal Muhkod As String)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim komut = New SqlCommand
            komut.Connection = Baglan
            komut.CommandText = "select top 1 MUHKOD,MUHADI1 FROM " & Islemler.SirketName & "..MUHHESAP WITH(NOLOCK) WHERE MUHKOD=@muhkod"
            ' Any * in the code is replaced by % before the equality test.
            komut.Parameters.AddWithValue("@muhkod", Replace(Muhkod, "*", "%"))

            Dim oku = komut.ExecuteReader
            If oku.Read Then
                ' Kolonbekle is set because writing KASHARMUHKOD would otherwise send the resolved
                ' code back through the search in yantopla.
                Kolonbekle = True
                GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHKOD", oku.Item("MUHKOD").ToString.Trim)
                GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHADI", oku.Item("MUHADI1").ToString.Trim)
                Kolonbekle = False
                oku.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Else
                oku.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End If
        Catch ex As Exception
            Kolonbekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

End Class
