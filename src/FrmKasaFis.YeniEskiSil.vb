' Prepares the cash voucher form for a blank voucher or fills it from a stored one, numbers the
' grid rows, shows a voucher's record details and deletes a voucher with its linked records. Both
' loading paths open the form's shared Baglan connection and close it again. Both set TipFis and
' TipGenel from the voucher type and bind a line table that has extra KASHARBORC and KASHARALACAK
' columns. Both then append 51 blank grid rows and clear bekle. Deletion reads the reference,
' source and level fields filled in by eski_kasa_fisi. After a successful delete it calls
' Yeni_kasa_fisi with the current TipFis type, so the form shows a blank voucher again.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports ObredexCommon
Imports DevExpress.XtraBars
Imports ObredexCommon.Obredex.Enums.Yetkiler
Imports ObredexCommon.Obredex.Enums
Imports DevExpress.XtraGrid.Columns
Imports ObredexForms
Imports DevExpress.XtraEditors
Imports ObredexMuhasebeForms
Imports ObredexCariForms
Partial Public Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
#Region "Degiskenler"

#End Region

#Region "YeniFormlar"
    ''' <summary>
    ''' Resets the form to a blank voucher of the given type. If the type or schema query fails, the
    ''' inner handler reports the error and the field resets below still run.
    ''' </summary>
    Public Sub Yeni_kasa_fisi(ByVal FisTip As Integer)
        Try
            Try
                ' SqlConnection.Open throws on a connection that is already open, so any earlier
                ' open state is closed first. The same pattern recurs in every method here.
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
                Me.Baglan.Open()
                Dim com As New SqlCommand
                com.Connection = Baglan
                ' Loads the voucher-type parameters. TipFis supplies KASFTKOD for the window title
                ' and KASFTNO, which SilClick uses to reopen a blank voucher of the same type.
                Dim MngFisTip As New Obredex.Data.Eta.Manage.ManageFisTip(com, FisTip, Moduller.KasaFis, Islemler.MasterName)
                TipFis = MngFisTip.ParamFisTip.Kasa
                TipGenel = MngFisTip.ParamFisTip.KasaGenel
                ' WHERE 0=1 returns no rows, only the KASAHAR column layout. The two zero casts
                ' add the debit and credit columns so the empty grid has the same schema as the
                ' one eski_kasa_fisi loads.
                com.CommandText = "select TOP 1 *,cast(0 as numeric(28,9)) as KASHARBORC," & vbCrLf & "cast(0 as numeric(28,9)) as KASHARALACAK FROM " & Islemler.SirketName & "..KASAHAR WITH(NOLOCK) WHERE 0=1"
                Dim Adtr As New SqlDataAdapter(com)
                Dim Datatable As New DataTable
                Adtr.Fill(Datatable)
                GridControl1.DataSource = Datatable
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
            Catch ex As Exception
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
                Msg.Hata(ex)
            End Try

            ' The loop runs from 0 to 50 inclusive, so 51 blank line rows are added for data
            ' entry.
            Dim z As Integer
            For z = 0 To 50
                Me.GridViewKasaFisHar.AddNewRow()
            Next
            GridViewKasaFisHar.FocusedRowHandle = 0
            ' Header defaults come from the working date, the configured special-code and
            ' description defaults, and the user's preparer, control, approval, cost-centre and
            ' workplace codes.
            Me.txtkasfistar.EditValue = Islemler.CalismaTarihi
            txtkasfisevrakno1.Text = ""
            txtkasfisevrakno2.Text = ""
            txtkasfisevrakno3.Text = ""
            txtkasfiskod.Text = ""
            txtkasfisad.Text = ""
            txtKasFisKarKod.Text = ""
            txtKasFisKarAd.Text = ""
            txtkasfisozkod1.Text = Obredex.Params.ParamList.Kasa.KFisOzelKodOnDegerOzelKod1
            txtkasfisozkod2.Text = Obredex.Params.ParamList.Kasa.KFisOzelKodOnDegerOzelKod2
            txtkasfisozkod3.Text = Obredex.Params.ParamList.Kasa.KFisOzelKodOnDegerOzelKod3
            txtkasfisaciklama1.Text = Obredex.Params.ParamList.Kasa.KFisAciklamaOnDegerAciklama1
            txtkasfisaciklama2.Text = Obredex.Params.ParamList.Kasa.KFisAciklamaOnDegerAciklama2
            txtkasfisaciklama3.Text = Obredex.Params.ParamList.Kasa.KFisAciklamaOnDegerAciklama3
            txtkasfishaztar.EditValue = Nothing
            txtkasfiskontroltar.EditValue = Nothing
            txtkasfisonaytar.EditValue = Nothing
            txtkasfishazaciklama.Text = ""
            txtkasfiskontrolaciklama.Text = ""
            txtkasfisonayaciklama.Text = ""
            txtkasfishazkod.Text = Islemler.Ozellikler.HazKod
            txtkasfiskontrolkod.Text = Islemler.Ozellikler.KontKod
            txtkasfisonaykod.Text = Islemler.Ozellikler.OnayKod
            txtkasfismasmer.Text = Islemler.Ozellikler.MasrafMerkezi
            txtkasfisisyeri.Text = Islemler.Ozellikler.IsyeriKodu
            txtkasfisdovtar.EditValue = Nothing
            txtkasfisdovkod.Text = ""
            txtkasfisdovtur.Text = ""
            txtkasfisdovkur.EditValue = 0D
            txtkasfisdovtutar.EditValue = 0D
            ' "0" marks every reference number as unsaved. KayitBilgisiClick and SilClick both
            ' treat "0" the same as empty.
            txtkasfisrefno.Text = "0"
            txtkasfiskarsirefno.Text = "0"
            ' Setting the source to the cash module code lets the source check in SilClick accept
            ' the voucher.
            txtkasfiskaynak.Text = modullerkodu.KasaFis
            txtkasfismuhrefno.Text = "0"
            txtkasfistopcarrefno.Text = "0"
            txtkasfistopkasrefno.Text = "0"
            txtkasfistranstar.EditValue = Nothing
            txtkasfistransrefno.Text = "0"
            txtfistransedildi.Checked = False
            txtkasfissevno.Text = "0"
            XtraTabControl1.SelectedTabPage = tabFisBilgileri
            Me.Text = "Kasa Fiş (" & TipFis.KASFTKOD.ToString & ")"
            GizleGoster()
            bekle = False
            txtkasfistar.Focus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one stored voucher by reference number into the header fields and grid. If the user
    ''' lacks view permission, or no row matches, the form is left as it was.
    ''' </summary>
    Public Sub eski_kasa_fisi(ByVal kasfisrefno As String)
        Try

            If Me.Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisTekliTablosunuGoruntuleme, True) = True Then
            Else
                Exit Sub
            End If

            If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
            Me.Baglan.Open()
            Dim Com As New SqlCommand
            Dim Dr As SqlDataReader
            Com.Connection = Baglan
            ' The reference number is bound as a parameter; only the company database name is
            ' concatenated into the query text.
            Com.CommandText = "SELECT TOP 1 * FROM " & Islemler.SirketName & "..KASAFIS WITH(NOLOCK) WHERE KASFISREFNO=@REFNO"
            Com.Parameters.AddWithValue("@REFNO", kasfisrefno)

            Dr = Com.ExecuteReader

            If Dr.Read = True Then
                ' The voucher's own type number is kept here. After the reader closes, it is used
                ' to load that type's parameters in place of the type the form was opened with.
                Dim FisTip As Integer = Dr.Item("KASFISTIPI").ToString.Trim
                txtkasfiskod.Text = Dr.Item("KASFISKASKOD").ToString.Trim
                txtkasfisad.Text = Dr.Item("KASFISKASADI").ToString.Trim
                txtKasFisKarKod.Text = Dr.Item("KASFISKASKARSIKOD").ToString.Trim
                txtKasFisKarAd.Text = Dr.Item("KASFISKASKARSIADI").ToString.Trim
                txtkasfisdovkod.Text = Dr.Item("KASFISDOVKOD").ToString.Trim
                txtkasfisdovkur.EditValue = CDec(Dr.Item("KASFISDOVKUR").ToString.Trim())
                txtkasfisdovtur.Text = Dr.Item("KASFISDOVTUR").ToString.Trim
                txtkasfisdovtutar.EditValue = CDec(Dr.Item("KASFISKARTDOVTOP").ToString.Trim())
                txtkasfisevrakno1.Text = Dr.Item("KASFISEVRAKNO1").ToString.Trim
                txtkasfisevrakno2.Text = Dr.Item("KASFISEVRAKNO2").ToString.Trim
                txtkasfisevrakno3.Text = Dr.Item("KASFISEVRAKNO3").ToString.Trim
                txtkasfisaciklama1.Text = Dr.Item("KASFISACIKLAMA1").ToString.Trim
                txtkasfisaciklama2.Text = Dr.Item("KASFISACIKLAMA2").ToString.Trim
                txtkasfisaciklama3.Text = Dr.Item("KASFISACIKLAMA3").ToString.Trim
                txtkasfishazaciklama.Text = Dr.Item("KASFISHAZNOT").ToString.Trim
                txtkasfishazkod.Text = Dr.Item("KASFISHAZKOD").ToString.Trim
                ' A stored year of 1900 means the date was never set, so the editor gets an empty
                ' value instead of that date. The same rule applies to the control, approval,
                ' voucher, transfer and currency dates.
                txtkasfishaztar.EditValue = If(CDate(Dr.Item("KASFISHAZTAR").ToString).Year = 1900, "", CDate(Dr.Item("KASFISHAZTAR").ToString))
                txtkasfisisyeri.Text = Dr.Item("KASFISISYKOD").ToString.Trim
                txtkasfismasmer.Text = Dr.Item("KASFISMASMER").ToString.Trim
                txtkasfiskontroltar.EditValue = If(CDate(Dr.Item("KASFISKONTTAR").ToString).Year = 1900, "", CDate(Dr.Item("KASFISKONTTAR").ToString))
                txtkasfiskontrolaciklama.Text = Dr.Item("KASFISKONTNOT").ToString.Trim
                txtkasfiskontrolkod.Text = Dr.Item("KASFISKONTKOD").ToString.Trim
                txtkasfisonayaciklama.Text = Dr.Item("KASFISONAYNOT").ToString.Trim
                txtkasfisonaykod.Text = Dr.Item("KASFISONAYKOD").ToString.Trim
                txtkasfisonaytar.EditValue = If(CDate(Dr.Item("KASFISONAYTAR").ToString).Year = 1900, "", CDate(Dr.Item("KASFISONAYTAR").ToString))
                txtkasfisozkod1.Text = Dr.Item("KASFISOZKOD1").ToString.Trim
                txtkasfisozkod2.Text = Dr.Item("KASFISOZKOD2").ToString.Trim
                txtkasfisozkod3.Text = Dr.Item("KASFISOZKOD3").ToString.Trim
                txtkasfistar.EditValue = If(CDate(Dr.Item("KASFISTAR").ToString).Year = 1900, "", CDate(Dr.Item("KASFISTAR").ToString()))
                txtkasfiskaynak.Text = Dr.Item("KASFISKAYNAK").ToString.Trim
                txtkasfismuhrefno.Text = Dr.Item("KASFISMUHREFNO").ToString.Trim
                txtkasfisrefno.Text = Dr.Item("KASFISREFNO").ToString.Trim
                txtkasfissevno.Text = Dr.Item("KASFISSEVNO").ToString.Trim
                txtkasfistopcarrefno.Text = Dr.Item("KASFISTOPCARREFNO").ToString.Trim
                txtkasfistopkasrefno.Text = Dr.Item("KASFISTOPREFNO").ToString.Trim
                txtkasfistransrefno.Text = Dr.Item("KASFISTRNREFNO").ToString.Trim
                txtkasfistranstar.EditValue = If(CDate(Dr.Item("KASFISTRNTAR").ToString).Year = 1900, "", CDate(Dr.Item("KASFISTRNTAR").ToString()))
                txtkasfisdovtar.EditValue = If(CDate(Dr.Item("KASFISDOVTAR").ToString).Year = 1900, "", CDate(Dr.Item("KASFISDOVTAR").ToString))
                ' KASFISTRNTIPI "1" ticks the transferred box; any other value, including empty,
                ' clears it.
                If Dr.Item("KASFISTRNTIPI").ToString.Trim = "1" Then
                    txtfistransedildi.Checked = True
                Else
                    txtfistransedildi.Checked = False
                End If
                txtkasfiskarsirefno.Text = Dr.Item("KASFISKARREFNO").ToString.Trim
                ' The reader must be closed before the same command and connection run the type
                ' lookup and line query. Its parameters are cleared for the same reason.
                Dr.Close()
                Com.Parameters.Clear()
                Dim Manage As New Obredex.Data.Eta.Manage.ManageFisTip(Com, FisTip, Moduller.KasaFis, Islemler.MasterName)
                TipFis = Manage.ParamFisTip.Kasa
                TipGenel = Manage.ParamFisTip.KasaGenel
                ' The title shows the type code and the reference number, for example "Kasa Fiş
                ' (K1)(125)" for type code K1 and reference 125.
                Me.Text = "Kasa Fiş (" & TipFis.KASFTKOD.ToString & ")(" & txtkasfisrefno.Text.Trim & ")"
                ' KASHARGCFLAG decides which side a line's amount shows on. Flag 1 with amount 150
                ' gives debit 150 and credit 0; flag 2 gives debit 0 and credit 150; any other
                ' flag gives 0 on both sides. Lines keep their stored KASHARSIRANO order.
                Com.CommandText = "select *," & vbCrLf & "CASE WHEN KASHARGCFLAG=1 THEN KASHARTUTAR ELSE 0 END KASHARBORC," & vbCrLf & "CASE WHEN KASHARGCFLAG=2 THEN KASHARTUTAR ELSE 0 END KASHARALACAK " & vbCrLf & "from " & Islemler.SirketName & "..KASAHAR WHERE KASHARREFNO=@REFNO ORDER BY KASHARSIRANO ASC"
                Com.Parameters.Clear()
                Com.Parameters.AddWithValue("@REFNO", kasfisrefno)
                Dim Adtr As New SqlDataAdapter(Com)
                Dim Datatable As New DataTable
                Adtr.Fill(Datatable)
                GridControl1.DataSource = Datatable
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
                Dim z As Integer
                For z = 0 To 50
                    Me.GridViewKasaFisHar.AddNewRow()
                Next
                GridViewKasaFisHar.FocusedRowHandle = 0
                ' Totals are recalculated only after the stored lines and the blank rows are in
                ' the grid.
                Kasa_alttoplam()
                bekle = False
            Else
                ' When no voucher matches, only the reader and connection are closed; fields, grid
                ' and title keep their previous contents.
                Dr.Close()
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
            End If
            GizleGoster()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Draws a 1-based line number in each data row's indicator cell, so row handle 0 shows "1".
    ''' Negative handles, such as the new-item row, are skipped and keep their default text.
    ''' </summary>
    Public Sub indicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs)
        Try
            If e.Info.IsRowIndicator And e.RowHandle >= 0 Then
                e.Info.DisplayText = (e.RowHandle + 1).ToString()
                e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#Region "Kayit Bilgisi"

    ''' <summary>
    ''' Opens the record-details dialog for the voucher currently on the form, using its own (Asil)
    ''' reference number.
    ''' </summary>
    Private Sub KayitBilgisiClick(sender As Object, e As ItemClickEventArgs) Handles btnKayitBilgisi.ItemClick
        Try
            ' An unsaved voucher has no reference number to look up, so nothing opens.
            If txtkasfisrefno.Text.Trim = "" Or txtkasfisrefno.Text.Trim = "0" Then
                Exit Sub
            End If
            Dim Bilgi = New FrmKayitBilgi(Moduller.KasaFis, RefTip.Asil, txtkasfisrefno.Text.Trim)
            Bilgi.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "Sil"

    ''' <summary>
    ''' Deletes the shown voucher and everything linked to it, but only after the permission,
    ''' source, user-level and e-ledger period checks and a two-step confirmation all pass. All
    ''' deletions share one transaction.
    ''' </summary>
    Private Sub SilClick(sender As Object, e As ItemClickEventArgs) Handles btnSil.ItemClick
        Try
            If Me.Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisTekliTablosuSilme, True) = True Then
            Else
                Exit Sub
            End If
            If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
            Me.Baglan.Open()
            Dim Com As New SqlCommand
            Com.Connection = Baglan

            ' Nothing is deleted when both the voucher's own and its counter reference numbers are
            ' empty or "0". The Finally block closes the connection opened just above.
            If (txtkasfisrefno.Text.Trim = "" Or txtkasfisrefno.Text.Trim = "0") And (txtkasfiskarsirefno.Text.Trim = "" Or txtkasfiskarsirefno.Text.Trim = "0") Then Exit Sub
            Dim tr As SqlTransaction



            ' Only vouchers whose source field equals the cash module code pass, or whose
            ' counter-reference field holds that code. Vouchers created by other modules are
            ' refused with a message.
            If txtkasfiskaynak.Text.Trim = modullerkodu.KasaFis Or txtkasfiskarsirefno.Text.Trim = modullerkodu.KasaFis Then
            Else
                Msg.Mesaj("Kaynak Modül Kasa Değildir " & vbCrLf & "Fiş Silinemez ...", True)
                Exit Sub
            End If

            ' An empty level counts as 0. The delete is refused when the voucher's level is lower
            ' than the user's KulSevNo: level 1 against user level 2 is refused, while level 3
            ' against user level 2 continues.
            If CInt(If(txtkasfissevno.Text.Trim = "", "0", txtkasfissevno.Text.Trim)) < Islemler.KulSevNo Then
                Msg.Mesaj("Kullanıcı Yetki Hatası ...", True)
                Exit Sub
            End If
            ' Takes the latest year in EDEFTER, then the latest month within that year, and
            ' compares year*100+month with the voucher's own period. If no e-ledger period exists,
            ' the result is 1. Otherwise, a last sent month of 5 against a voucher in month 3 of
            ' the same year gives 300 <= 500, so the result is 0.
            Com.CommandText = "DECLARE @FISREFNO INT, @EDEFYIL int," & vbCrLf &
                    "                    @EDEFAY int," & vbCrLf &
                    "                    @FISYIL int," & vbCrLf &
                    "                    @FISAY int" & vbCrLf &
                    "                    DECLARE @SONUC AS INT SET @SONUC=0" & vbCrLf &
                    "                    SET @FISREFNO=@KARSIREFNO" & vbCrLf &
                    "                    SELECT @EDEFYIL=ISNULL(MAX(EDEFYIL),0) FROM " & Islemler.SirketName & "..EDEFTER" & vbCrLf &
                    "                    SELECT @EDEFAY=ISNULL(MAX(EDEFAY),0) FROM " & Islemler.SirketName & "..EDEFTER WHERE EDEFYIL=@EDEFYIL" & vbCrLf &
                    "                    SELECT @FISYIL=YEAR(KASFISTAR),@FISAY=MONTH(KASFISTAR) FROM " & Islemler.SirketName & "..KASAFIS WHERE KASFISREFNO=@FISREFNO" & vbCrLf &
                    "                    IF (@EDEFYIL=0 OR @EDEFAY=0) BEGIN" & vbCrLf &
                    "                    SET @SONUC=1" & vbCrLf &
                    "                    END " & vbCrLf &
                    "                    ELSE BEGIN" & vbCrLf &
                    "                    IF @FISYIL*100+@FISAY<=@EDEFYIL*100+@EDEFAY BEGIN" & vbCrLf &
                    "                    SET @SONUC=0" & vbCrLf &
                    "                    END " & vbCrLf &
                    "                    ELSE " & vbCrLf &
                    "                    BEGIN SET @SONUC=1  END" & vbCrLf &
                    "                    END " & vbCrLf &
                    "                    select @SONUC"
            ' Despite the parameter's name, it receives the voucher's own reference number, so the
            ' period check reads this voucher's date.
            Com.Parameters.AddWithValue("@KARSIREFNO", txtkasfisrefno.Text.Trim)
            ' A result of "0" blocks the delete with the e-ledger message: the voucher's month is on or
            ' before the last month whose e-ledger was sent (EDEFTER). Any other result lets deletion continue.
            If Com.ExecuteScalar.ToString.Trim = "0" Then
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
                Msg.Mesaj("E-Defter Gönderilmiş Ayda İşlem Yapılamaz ...", True)
                Exit Sub
            End If
            ' Deletion goes ahead only when the first question is answered OK and the second
            ' question, which asks whether to stop, is not.
            If Msg.Sor(Msg.AskDelete, True) = Windows.Forms.DialogResult.OK Then
                If Msg.Sor("İşlemi Kesmek İster Misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            ' Every statement from here to the commit runs inside this transaction. A failure in
            ' any step, including a CInt conversion of a reference field, rolls all of them back.
            tr = Baglan.BeginTransaction()
            Com.Transaction = tr
            Try
                ' @KARSIREFNO stays in the parameter list next to @REFNO; both carry the same
                ' reference number.
                Com.Parameters.AddWithValue("@REFNO", txtkasfisrefno.Text.Trim)
                ' Its ledger, customer and counter vouchers go with it, and its cash boxes' balances are rebuilt.
                Call New Obredex.Data.Eta.Manage.ManageMuhasebe(Com, MasterName, KulKod).DeleteMuhasebeFis(CInt(txtkasfismuhrefno.Text))
                Call New Obredex.Data.Eta.Manage.ManageCari(Com, MasterName, KulKod).DeleteCariTopRefFis(CInt(txtkasfistopcarrefno.Text))
                Dim Manage As New JalbeRex.rObredex.Data.Eta.Manage.ManageKasa(Com, MasterName, KulKod)
                ' The counter voucher is deleted before the voucher itself, and both go through
                ' the same ManageKasa instance and transaction.
                Manage.DeleteKasaFis(CInt(txtkasfiskarsirefno.Text), True)
                Manage.DeleteKasaFis(CInt(txtkasfisrefno.Text), True)
                ' The header row is removed before its lines; both deletes match on this voucher's
                ' reference number.
                Com.CommandText = "delete from " & Islemler.SirketName & "..KASAFIS WHERE KASFISREFNO=@REFNO"
                Com.ExecuteNonQuery()


                Com.CommandText = "delete from " & Islemler.SirketName & "..KASAHAR WHERE KASHARREFNO=@REFNO"
                Com.ExecuteNonQuery()



                tr.Commit()
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
                Msg.Mesaj("Kayıt Başarıyla Silindi ...", True)
                ' After the commit, the form reopens as a blank voucher of the same type. TipFis
                ' still holds the deleted voucher's type at this point.
                Yeni_kasa_fisi(TipFis.KASFTNO)
            Catch ex As Exception
                Try
                    ' Rollback errors are swallowed so that the original exception is the one
                    ' reported.
                    tr.Rollback()
                Catch exx As Exception
                End Try
                If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            ' Errors before the transaction, such as permission checks or the period query, are
            ' reported here. No rollback is needed because nothing has been changed yet.
            If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
            Msg.Hata(ex)
        Finally
            ' The refusals and cancellations above leave the shared connection closed too.
            If Me.Baglan.State = ConnectionState.Open Then Me.Baglan.Close()
        End Try
    End Sub

#End Region
End Class
