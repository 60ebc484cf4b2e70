' Handlers for a cash voucher form that open related dialogs, enable detail buttons and bulk-edit
' the voucher's grid rows. They work from three codes: the voucher cash code in txtkasfiskod, the
' counter cash code in txtKasFisKarKod, and the account code in the focused GridViewKasaFisHar
' row. Most actions first pass a Yetki permission check and stop silently when it returns False.
' Database work goes through the shared Baglan connection, which each method closes if open,
' reopens and uses with one reused SqlCommand. Queries are built against the database named by
' Islemler.SirketName, with codes passed as parameters.
Imports System.Data.SqlClient
Imports ObredexCommon

Imports Enums = ObredexCommon.Obredex.Enums
Imports Data = ObredexCommon.Obredex.Data.Eta
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Yetki

Partial Public Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Opens the design list for the KasaFis module, keyed by the voucher's reference number text,
    ''' once the print permission passes.
    ''' </summary>
    Private Sub btnYazdir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            If Yetki.Kasa(Kasa.KasaEtaYazdir, True) = False Then Exit Sub
            Dim Dzyn As New ObredexForms.FrmListDizaynTip(Enums.Design.Moduller.KasaFis, txtkasfisrefno.Text.Trim, "", "")
            Dzyn.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the enabled state of the detail buttons on each press. Each non-empty code is
    ''' checked with a COUNT(*) query, and a code with no matching card is blanked so its buttons
    ''' end up disabled. For example, a counter code "K9" missing from KASAKART becomes "" and
    ''' leaves both counter-cash buttons off.
    ''' </summary>
    Private Sub btnDetayBilgii_ItemPress(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDetayBilgii.ItemPress
        Try
            ' If no row is focused, the cell value is Nothing and ToString throws. The Catch
            ' reports this and leaves the buttons as they were; a DBNull cell gives "" instead.
            Dim Har_Secilen_Cari As String = GridViewKasaFisHar.GetFocusedRowCellValue("KASHARCARKOD").ToString().Trim
            Dim Kas_Secilen_Kasa As String = txtkasfiskod.Text.Trim
            Dim sec_karsikasa As String = txtKasFisKarKod.Text.Trim
            ' Closing first keeps Open from throwing on an already open shared connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            If Kas_Secilen_Kasa <> "" Then
                cmd.CommandText = "select COUNT(*) FROM " & Islemler.SirketName & "..KASAKART WHERE KASKOD=@KASKOD"
                ' The same command object serves all three checks, so its parameters must be
                ' cleared before @KASKOD or @CARKOD is added again.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@KASKOD", Kas_Secilen_Kasa)
                ' ExecuteScalar returns Object; the count is converted to Integer implicitly.
                Dim k_sonuc As Integer = cmd.ExecuteScalar
                If k_sonuc = 0 Then Kas_Secilen_Kasa = ""
            End If
            If sec_karsikasa <> "" Then
                cmd.CommandText = "select COUNT(*) FROM " & Islemler.SirketName & "..KASAKART WHERE KASKOD=@KASKOD"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@KASKOD", sec_karsikasa)
                Dim k_sonuc As Integer = cmd.ExecuteScalar
                If k_sonuc = 0 Then sec_karsikasa = ""
            End If
            'HAR KART KONTOLÜ
            If Har_Secilen_Cari <> "" Then
                cmd.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..CARKART WHERE CARKOD=@CARKOD"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CARKOD", Har_Secilen_Cari)
                Dim k_sonuc As Integer = cmd.ExecuteScalar
                If k_sonuc = 0 Then Har_Secilen_Cari = ""
            End If
            ' The connection is released once the existence checks are done; the rest of the
            ' method only touches controls.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' Every detail button starts disabled, then each is switched on only for a code that
            ' survived its existence check.
            btnSeciliKasaKartiBilgileri.Enabled = False
            btnSeciliKasaDefteri.Enabled = False
            btnSeciliKarsiKasaDefteri.Enabled = False
            btnSeciliMusteriBilgileri.Enabled = False
            btnSeciliMusteriEkstresi.Enabled = False
            btnSeciliKarsiKasaKarti.Enabled = False
            If Har_Secilen_Cari = "" And Kas_Secilen_Kasa = "" And sec_karsikasa = "" Then
                btnSeciliKasaKartiBilgileri.Enabled = False
                btnSeciliMusteriBilgileri.Enabled = False
                btnSeciliMusteriEkstresi.Enabled = False

                btnSeciliKasaDefteri.Enabled = False
                btnSeciliKarsiKasaDefteri.Enabled = False
                btnSeciliKarsiKasaKarti.Enabled = False
            End If
            If Har_Secilen_Cari <> "" Then
                btnSeciliMusteriBilgileri.Enabled = True
                btnSeciliMusteriEkstresi.Enabled = True
            End If
            If Kas_Secilen_Kasa <> "" Then
                btnSeciliKasaKartiBilgileri.Enabled = True
                btnSeciliKasaDefteri.Enabled = True
            End If
            If sec_karsikasa <> "" Then
                btnSeciliKarsiKasaKarti.Enabled = True
                btnSeciliKarsiKasaDefteri.Enabled = True
            End If

            ''KONTROLLER

            'KTIPSEÇİLİ İSE AÇILMASIN
            If TipFis.KASFTKARFTNO = "0" Then
                btnSeciliKarsiKasaKarti.Enabled = False
                btnSeciliKarsiKasaDefteri.Enabled = False
            Else
                btnSeciliKarsiKasaKarti.Enabled = True
                btnSeciliKarsiKasaDefteri.Enabled = True
            End If

            'KTIPKSEÇİLİ İSE AÇILMASIN
            If sec_karsikasa = "" Or TipFis.KASFTKARFTNO = "0" Then
                ' This block settles the counter-cash buttons. They stay enabled only when the
                ' counter code was found and TipFis.KASFTKARFTNO is not "0". For example, a valid
                ' code with KASFTKARFTNO = "0" still leaves both buttons disabled.
                btnSeciliKarsiKasaKarti.Enabled = False
                btnSeciliKarsiKasaDefteri.Enabled = False
            Else
                btnSeciliKarsiKasaKarti.Enabled = True
                btnSeciliKarsiKasaDefteri.Enabled = True
            End If

            If Kas_Secilen_Kasa = "" Then
                ' The cash card and cash ledger buttons follow only the validated voucher cash
                ' code.
                btnSeciliKasaKartiBilgileri.Enabled = False
                btnSeciliKasaDefteri.Enabled = False
            Else
                btnSeciliKasaKartiBilgileri.Enabled = True
                btnSeciliKasaDefteri.Enabled = True
            End If

            If txtkasfisrefno.Text.Trim = "" Or txtkasfisrefno.Text.Trim = "0" Then
                ' Record info needs a reference number other than "" or "0", the same test its
                ' click handler repeats before converting the number.
                btnKayitBilgi.Enabled = False
            Else
                btnKayitBilgi.Enabled = True
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnYeniKasaKarti_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniKasaKarti.ItemClick
        Try
            ' Opens a blank cash card after the cash-card permission check.
            If Yetki.Kasa(Kasa.KasaKart, True) = False Then Exit Sub
            Dim krt As New FrmKasaKarti
            krt.yeni_kasakarti()
            krt.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnSeciliKasaKartiBilgileri_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliKasaKartiBilgileri.ItemClick
        Try
            If Yetki.Kasa(Kasa.KasaKartFiltre, True) = False Then Exit Sub
            ' Reads the code again from the text box, not the validated copy; the detail handler
            ' enables this button only when that code was found in KASAKART.
            Dim Secilen_Kasa As String = txtkasfiskod.Text.Trim
            Dim KasaKarti As New FrmKasaKarti
            KasaKarti.eski_kasakart(Secilen_Kasa)
            KasaKarti.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnSeciliKarsiKasaKarti_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliKarsiKasaKarti.ItemClick
        Try
            If Yetki.Kasa(Kasa.KasaKartFiltre, True) = False Then Exit Sub
            ' Uses the counter cash code in the same way as the voucher cash card handler above.
            Dim Secilen_Kasa As String = txtKasFisKarKod.Text.Trim
            Dim KasaKarti As New FrmKasaKarti
            KasaKarti.eski_kasakart(Secilen_Kasa)
            KasaKarti.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKayitBilgi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKayitBilgi.ItemClick
        Try
            If txtkasfisrefno.Text.Trim = "" Or txtkasfisrefno.Text.Trim = "0" Then Exit Sub
            ' CInt throws on non-numeric text, and the Catch reports it through Msg.Hata.
            Dim KayitBilgi As New ObredexForms.FrmKayitBilgi(Enums.Moduller.KASYONET, CInt(txtkasfisrefno.Text.Trim), "")
            KayitBilgi.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYeniMusteriKarti_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniMusteriKarti.ItemClick
        Try
            If Yetki.Cari(Cari.CariKart, True) = False Then Exit Sub
            ' Opens a new account card in normal mode after the account-card permission check.
            Dim CariForm As New ObredexCariForms.FrmCariKart(Enums.Moduller.CARI, ObredexCariForms.FrmCariKart.PotType.Normal)
            CariForm.Yeni_carkart()
            CariForm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnSeciliMusteriBilgileri_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliMusteriBilgileri.ItemClick
        Try
            If Yetki.Cari(Cari.CariFiltre, True) = False Then Exit Sub
            ' Takes the account code from the focused grid row, the same cell the detail handler
            ' validated against CARKART.
            Dim Secilen_Cari As String = GridViewKasaFisHar.GetFocusedRowCellValue("KASHARCARKOD").ToString().Trim
            Dim CariForm As New ObredexCariForms.FrmCariKart(Enums.Moduller.CARI, ObredexCariForms.FrmCariKart.PotType.Normal)
            CariForm.Eski_carkart(Secilen_Cari)
            CariForm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnSeciliMusteriEkstresi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliMusteriEkstresi.ItemClick
        Try
            If Yetki.Cari(Cari.CariEkstre, True) = False Then Exit Sub
            ' The statement form is prepared in order: reset with Yeni, restrict it to the focused
            ' row's account, load the statement, then clear Bekle before showing.
            Dim car_ek As New ObredexCariForms.FrmRprCarEkstre
            car_ek.Yeni()
            car_ek.TekCariGetir(GridViewKasaFisHar.GetFocusedRowCellValue("KASHARCARKOD").ToString().Trim)
            car_ek.CariEkstreGetir()
            car_ek.Bekle = False
            car_ek.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the voucher whose integration reference column equals id, then hands its KASFISREFNO
    ''' to eski_kasa_fisi. CARI selects KASFISTOPCARREFNO and MUHASEBE selects KASFISMUHREFNO. Any
    ''' other module leaves Alan empty, so the query text has no column and the error is reported
    ''' through Msg.Hata.
    ''' </summary>
    Public Sub Eski_Entegre(ByVal id As Integer, modul As Enums.Moduller)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            Dim Alan As String = ""
            Select Case modul
                Case Enums.Moduller.CARI
                    Alan = "KASFISTOPCARREFNO"
                Case Enums.Moduller.MUHASEBE
                    Alan = "KASFISMUHREFNO"
            End Select
            Cmd.CommandText = "SELECT KASFISREFNO FROM " & Islemler.SirketName & "..KASAFIS WITH(NOLOCK) WHERE " & Alan & "=@ID"
            ' The id is sent as a string parameter.
            Cmd.Parameters.AddWithValue("@ID", CStr(id))
            ' When no voucher matches, ExecuteScalar returns Nothing and ToString throws.
            ' eski_kasa_fisi is then skipped and the error goes to Msg.Hata.
            Dim fis_id As Integer = Cmd.ExecuteScalar.ToString
            eski_kasa_fisi(fis_id)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the header document number into KASHAREVRAKNO of each grid row whose KASHARISTIPNO is
    ''' non-empty; rows with an empty value are left untouched.
    ''' </summary>
    Private Sub txtkasfisevrakno1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasfisevrakno1.ButtonClick
        Try
            If txtkasfisevrakno1.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Fiş No Giriniz ...", True)
                Exit Sub
            End If
            If Msg.Sor("Tüm Kalemlerin Evrak Numaraları Değiştirilecek Emin misiniz ...", False) = Windows.Forms.DialogResult.OK Then
                For i As Integer = 0 To GridViewKasaFisHar.DataRowCount - 1
                    Dim Ist_No As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHARISTIPNO").ToString().Trim
                    If Ist_No = "" Then
                    Else
                        GridViewKasaFisHar.SetRowCellValue(i, "KASHAREVRAKNO", txtkasfisevrakno1.Text.Trim)
                    End If
                Next
                ' bekle is set only after the user confirms and the rows have been updated.
                bekle = True
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnSeciliKasaDefteri_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliKasaDefteri.ItemClick
        Try
            ' Opens the voucher cash code's ledger after the ledger permission check.
            If Yetki.Kasa(Kasa.KasaDefteri, True) = False Then Exit Sub
            If txtkasfiskod.Text <> "" Then
                Dim KasaDefteri As New FrmKasaDefteri(txtkasfiskod.Text)
                ' The ledger is loaded in order: pick the cash code, set the date to now, build
                ' the list, then show it.
                KasaDefteri.KasaGetir(txtkasfiskod.Text)
                KasaDefteri.txtTarih.EditValue = Now
                KasaDefteri.Liste()
                KasaDefteri.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnSeciliKarsiKasaDefteri_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliKarsiKasaDefteri.ItemClick
        Try
            If Yetki.Kasa(Kasa.KasaDefteri, True) = False Then Exit Sub
            ' Same sequence as the voucher cash ledger, but for the counter cash code.
            If txtKasFisKarKod.Text <> "" Then
                Dim KasaDefteri As New FrmKasaDefteri(txtKasFisKarKod.Text)
                KasaDefteri.KasaGetir(txtKasFisKarKod.Text)
                KasaDefteri.txtTarih.EditValue = Now
                KasaDefteri.Liste()
                KasaDefteri.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The late-bound Name of sender picks which header editor is copied into which grid column.
    ''' For example, sender txtkasfisdovkur with EditValue 32.5 writes CStr(32.5) into KASHARDOVKUR
    ''' on every row with a non-empty KASHARISTIPNO. The Catch is empty, so errors here produce no
    ''' message.
    ''' </summary>
    Public Sub Degistir(sender As Object)
        Try
            Dim secilen As String = ""
            Dim Degisecek As String = ""
            Dim Degistirilecek As String = ""
            Select Case sender.name
                Case txtkasfisdovkod.Name
                    ' An empty editor aborts before the confirmation prompt, so no rows change.
                    If txtkasfisdovkod.EditValue Is Nothing Or txtkasfisdovkod.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Kodu Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    Degisecek = txtkasfisdovkod.Text.Trim
                    Degistirilecek = "KASHARDOVKOD"
                    secilen = "Döviz Kodlarını"
                Case txtkasfisdovtur.Name
                    If txtkasfisdovtur.EditValue Is Nothing Or txtkasfisdovtur.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Türü Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    Degisecek = txtkasfisdovtur.Text.Trim
                    Degistirilecek = "KASHARDOVTUR"
                    secilen = "Döviz Türlerini"
                Case txtkasfisdovkur.Name
                    If txtkasfisdovkur.EditValue Is Nothing Or txtkasfisdovkur.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Kuru Girişi Sağlayınız ...", True)
                        Exit Sub
                    End If
                    ' The rate is taken from EditValue rather than Text, so the display formatting
                    ' is not copied.
                    Degisecek = CStr(txtkasfisdovkur.EditValue)
                    Degistirilecek = "KASHARDOVKUR"
                    secilen = "Döviz Kurlarını"
            End Select
            If Msg.Sor("Tüm " & secilen & " Değiştirmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                ' Rows with an empty KASHARISTIPNO are skipped, as in the document number update.
                For i As Integer = 0 To GridViewKasaFisHar.DataRowCount - 1
                    Dim Ist_No As String = GridViewKasaFisHar.GetRowCellValue(i, "KASHARISTIPNO").ToString().Trim
                    If Ist_No <> "" Then
                        GridViewKasaFisHar.SetRowCellValue(i, Degistirilecek, Degisecek)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Editor button 0 picks a historic rate, and button 1 pushes the current rate to all rows
    ''' through Degistir. For button 1 the sender is txtkasfisdovkur itself, so the rate case is
    ''' chosen.
    ''' </summary>
    Private Sub txtkasfisdovkur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasfisdovkur.ButtonClick
        If e.Button.Index = 0 Then
            ' The history list opens at the header currency date, or at now when that editor is
            ' empty.
            Dim dovkur_gecmis As New ObredexForms.FrmListDovKurGecmis(If(txtkasfisdovtar.EditValue Is Nothing Or txtkasfisdovtar.Text = "", Now, CDate(txtkasfisdovtar.EditValue)))
            If dovkur_gecmis.ShowDialog() = DialogResult.OK Then
                ' Only the first selected result row is used to fill the header's date, code, rate
                ' and type.
                txtkasfisdovtar.EditValue = dovkur_gecmis.Result(0).DovTar
                txtkasfisdovkod.EditValue = dovkur_gecmis.Result(0).DovKod
                txtkasfisdovkur.EditValue = dovkur_gecmis.Result(0).DovKur
                txtkasfisdovtur.EditValue = dovkur_gecmis.Result(0).DovTur
            End If
        ElseIf e.Button.Index = 1 Then
            Degistir(sender)
        End If
    End Sub
End Class
