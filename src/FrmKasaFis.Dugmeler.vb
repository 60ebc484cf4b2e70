' Button, key and form event handlers for a cash voucher form whose lines are edited in
' GridViewKasaFisHar. Picker dialogs write the chosen code and name into the focused grid row or
' into a header box. KasaCariGetir and KasaBakiye read from the database named by SirketName
' through the shared Baglan connection, closing it before each Open and again after use. The bekle
' flag is raised by any header text change and makes closing the form or loading another voucher
' ask for confirmation first. The navigation buttons look up a neighbouring KASFISREFNO and pass
' it to eski_kasa_fisi.
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Imports System.Data.SqlClient

Partial Public Class FrmKasaFis
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm


	''' <summary>
	''' Looks up one CARKART row by exact CARKOD and copies its code, title and accounting code into
	''' the focused grid row. If nothing matches, the row is left untouched.
	''' </summary>
	Public Sub KasaCariGetir(ByVal CarKod As String)

		Try

			' SqlConnection.Open throws on an already open connection, so the shared Baglan is
			' closed first if an earlier caller left it open.
			If Baglan.State = ConnectionState.Open Then Baglan.Close()

			Baglan.Open()
			Dim oSQL As New SqlCommand()
			oSQL.Connection = Baglan
			' The accounting code falls back to CAREKCHAR1 when CARMUHKODU is an empty string, so
			' KASHARMUHKOD can come from either column.
			oSQL.CommandText = "select top 1 CARKOD,CARUNVAN," + _
								"CASE WHEN CARMUHKODU='' THEN CAREKCHAR1 ELSE CARMUHKODU END MUHKOD" + vbCrLf + _
								"FROM " + SirketName + "..CARKART WITH(NOLOCK) WHERE CARKOD=@CarKod"
			oSQL.Parameters.AddWithValue("@CarKod", If(Replace(CarKod, "*", "%"), ""))
			Dim oReader As SqlDataReader = oSQL.ExecuteReader
			Dim Muhkod As String = ""

			If oReader.Read Then
				' Kolonbekle is raised only around the code and title writes, and it is cleared
				' before the accounting code is written.
				Kolonbekle = True
				GridViewKasaFisHar.SetFocusedRowCellValue("KASHARCARKOD", oReader("CARKOD").ToString.Trim)
				GridViewKasaFisHar.SetFocusedRowCellValue("KASHARCARUNVAN", oReader("CARUNVAN").ToString.Trim)
				Muhkod = oReader("MUHKOD").ToString.Trim
				Kolonbekle = False
				' The reader is closed before the third cell write, and the connection is closed
				' after it, so nothing stays open whichever branch runs.
				oReader.Close()
				GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMUHKOD", Muhkod)
				If Baglan.State = ConnectionState.Open Then Baglan.Close()
			Else
				oReader.Close()
				If Baglan.State = ConnectionState.Open Then Baglan.Close()
			End If

		Catch ex As Exception
			' The flag is also reset here, so an exception thrown between the two assignments does
			' not leave it set.
			Kolonbekle = False
			If Baglan.State = ConnectionState.Open Then Baglan.Close()
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub SutunSecimClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

		Try
			GridViewKasaFisHar.ColumnsCustomization()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub GridControl1_EditorKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControl1.KeyDown, GridControl1.EditorKeyDown
		Try
			' Ctrl plus the keypad multiply key copies the value in the same column from the row
			' above. For example, with row handle 3 focused, the value at handle 2 is written into
			' the focused cell.
			If (e.KeyCode = Keys.Multiply) AndAlso (e.Control = True) Then
				Dim FocusRow As Integer = GridViewKasaFisHar.FocusedRowHandle
				GridViewKasaFisHar.SetFocusedRowCellValue(GridViewKasaFisHar.FocusedColumn, _
														 GridViewKasaFisHar.GetRowCellValue(FocusRow - 1, GridViewKasaFisHar.FocusedColumn))
			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub seccarkod_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles seccarkod.ButtonClick
		Try
			' The current text of the button editor pre-fills the search box of the account list
			' dialog.
			Dim srctext As String = TryCast(sender, ButtonEdit).Text.Trim

			Dim x As New ObredexCariForms.FrmListCarKart(True)
			x.txtAra.Text = srctext
			If x.ShowDialog() = DialogResult.OK Then

				' Only the first selected result is used, and its Unvan1 becomes the row's account
				' title.
				Dim CarKod As String = x.Result(0).CarKod
				Dim UnvanTamami As String = x.Result(0).Unvan1

				GridViewKasaFisHar.SetFocusedRowCellValue("KASHARCARKOD", CarKod)
				GridViewKasaFisHar.SetFocusedRowCellValue("KASHARCARUNVAN", UnvanTamami)

			End If

		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub
	Private Sub frm_kasfis_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Try
			' The close is cancelled only when header fields changed since the flag was last
			' cleared and the user does not confirm the prompt.
			If bekle = True Then

				If Msg.Sor(Msg.AskCloseSave, True) = Windows.Forms.DialogResult.OK Then
					e.Cancel = False
				Else
					e.Cancel = True
				End If
			Else
				e.Cancel = False
			End If

		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub secdovkod_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secdovkod.ButtonClick

		Try
			Dim x As New ObredexForms.FrmListDovizKod
			If x.ShowDialog() = Windows.Forms.DialogResult.OK Then
				' The currency code is written into whatever column is focused, so this editor
				' relies on being attached to a currency code column.
				GridViewKasaFisHar.SetFocusedRowCellValue(GridViewKasaFisHar.FocusedColumn.FieldName, x.Result(0).DovKod.ToString)
			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub secdovtur_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secdovtur.ButtonClick

		Try
			Dim x As New ObredexForms.FrmListDovizTur

			If x.ShowDialog() = Windows.Forms.DialogResult.OK Then
				' As with the currency code picker, the result goes into the focused column rather
				' than a fixed field name.
				GridViewKasaFisHar.SetFocusedRowCellValue(GridViewKasaFisHar.FocusedColumn.FieldName, x.Result(0).DovTurKod.ToString)
			End If

		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub secmasmer_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secmasmer.ButtonClick

		Try
			Dim x As New ObredexForms.FrmListMasMer
			If x.ShowDialog() = DialogResult.OK Then
				' Unlike the currency pickers, the expense centre code always goes to
				' KASHARMASMER, whichever column is focused.
				GridViewKasaFisHar.SetFocusedRowCellValue("KASHARMASMER", x.Result(0).MasMerKod.ToString)
			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub
	Private Sub txtkasfiskarsirefno_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasfiskarsirefno.ButtonClick
		Try
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub
	''' <summary>
	''' One handler serves the approver, checker and preparer code boxes, and it writes the chosen
	''' user code back into whichever ButtonEdit raised the click.
	''' </summary>
	Private Sub txtkasfishazkod_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasfisonaykod.ButtonClick, txtkasfiskontrolkod.ButtonClick, txtkasfishazkod.ButtonClick
		Try
			Dim x As New ObredexForms.FrmListKulKart
			If x.ShowDialog() = DialogResult.OK Then
				TryCast(sender, ButtonEdit).Text = x.Result(0).KulKod
			End If
		Catch ex As Exception
			Msg.Hata(ex)

		End Try

	End Sub
	Private Sub Txtkasfismuhrefno_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasfismuhrefno.ButtonClick

		Try
			' An empty box or "0" means there is no linked accounting voucher, so nothing opens. A
			' non-numeric text makes CInt throw, and the catch then reports the error.
			If txtkasfismuhrefno.Text.Trim = "" Or txtkasfismuhrefno.Text.Trim = "0" Then
				Exit Sub
			End If

			Dim x As New ObredexMuhasebeForms.FrmMuhasebeFis
			x.Eski(CInt(txtkasfismuhrefno.Text.Trim))
			x.ShowDialog()

		Catch ex As Exception
			Msg.Hata(ex)

		End Try

	End Sub
	Private Sub Txtkasfistopcarrefno_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasfistopcarrefno.ButtonClick

		Try
			' The same empty or "0" guard applies here before any database work is done.
			If txtkasfistopcarrefno.Text.Trim = "" Or txtkasfistopcarrefno.Text.Trim = "0" Then
				Exit Sub
			End If

			If Baglan.State = ConnectionState.Open Then Baglan.Close()

			Baglan.Open()
			Dim oSQL As New SqlCommand()
			oSQL.Connection = Baglan
			' The query counts CARFIS rows whose CARFISREFNO appears among the rows with
			' CARFISTOPREFNO equal to the box value. The account voucher form opens only when that
			' count is at least 1.
			oSQL.CommandText = "SELECT COUNT(*) FROM " + SirketName + ".." + _
								"CARFIS " + vbCrLf + _
								"WHERE CARFISREFNO IN (select CARFISREFNO FROM " + SirketName + ".." + _
								"CARFIS WITH(NOLOCK) WHERE CARFISTOPREFNO=@TopRefNo)"
			oSQL.Parameters.AddWithValue("@TopRefNo", txtkasfistopcarrefno.Text.Trim)
			' ExecuteScalar returns an Object, and it is converted implicitly to Integer here.
			Dim sayi As Integer = oSQL.ExecuteScalar
			If Baglan.State = ConnectionState.Open Then Baglan.Close()
			If sayi < 1 Then
				Exit Sub
			End If

			Dim x As New ObredexCariForms.FrmCarFis()
			x.EskiCariFis(CInt(txtkasfistopcarrefno.Text.Trim))
			x.ShowDialog()

		Catch ex As Exception
			If Baglan.State = ConnectionState.Open Then Baglan.Close()
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub seckasa_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles seckasa.ButtonClick

		Try
			Dim x As New FrmListKasaKart(True)

			If x.ShowDialog() = Windows.Forms.DialogResult.OK Then
				' The chosen cash box goes to the counterpart columns or the main cash columns
				' depending on the focused column. On any other column the selection is discarded.
				If GridViewKasaFisHar.FocusedColumn.FieldName = "KASHARKASKARSIKOD" Then
					GridViewKasaFisHar.SetFocusedRowCellValue(GridViewKasaFisHar.FocusedColumn.FieldName, x.Result(0).KasKod.ToString)
					GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASKARSIADI", x.Result(0).KasAdi.ToString)
				ElseIf GridViewKasaFisHar.FocusedColumn.FieldName = "KASHARKASKOD" Then
					GridViewKasaFisHar.SetFocusedRowCellValue(GridViewKasaFisHar.FocusedColumn.FieldName, x.Result(0).KasKod.ToString)
					GridViewKasaFisHar.SetFocusedRowCellValue("KASHARKASADI", x.Result(0).KasAdi.ToString)
				End If
			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try


	End Sub
	''' <summary>
	''' Fills GridControl2 with the balance of one cash box, grouped by KASRAKTIP and currency for
	''' types 1 to 3. An empty code clears the grid without querying.
	''' </summary>
	Public Sub KasaBakiye(ByVal KasKod As String)
		Try

			If KasKod = "" Then
				GridControl2.DataSource = ""
				Exit Sub
			End If

			If Baglan.State = ConnectionState.Open Then Baglan.Close()

			Baglan.Open()

			Dim oSqlKomut As New SqlClient.SqlCommand
			' Type 3 rows are labelled 'Har.Adedi', and type 1 rows with an empty currency are
			' labelled 'TL'. BAKIYE is debit minus credit, so debits of 500 and credits of 200
			' give 300. ISNULL turns missing sums into 0.
			oSqlKomut.CommandText = "select KASRAKTIP,case when KASRAKTIP=3 then 'Har.Adedi' " + vbCrLf + _
						"                    when KASRAKTIP=1 and KASDOVKOD='' then 'TL' else KASDOVKOD end KASDOVKOD," + vbCrLf + _
						"ISNULL(SUM(KASBORC),0) AS BORC,ISNULL(SUM(KASALACAK),0) AS ALACAK," + vbCrLf + _
						"ISNULL(SUM(KASBORC),0)-ISNULL(SUM(KASALACAK),0) AS BAKIYE from " + SirketName + "..KASMIZDEGER " + vbCrLf + _
						"WITH(NOLOCK) WHERE KASKOD=@KasKod AND KASRAKTIP  IN (1,2,3)" + vbCrLf + _
						"GROUP BY KASRAKTIP,KASDOVKOD" + vbCrLf + _
						"order by KASRAKTIP"
			oSqlKomut.Parameters.AddWithValue("@KasKod", KasKod)

			oSqlKomut.Connection = Baglan
			Dim oDA As New SqlClient.SqlDataAdapter(oSqlKomut)
			Dim oDT As New DataTable
			oDA.Fill(oDT)
			GridControl2.DataSource = oDT

			If Baglan.State = ConnectionState.Open Then Baglan.Close()
		Catch ex As Exception
			' On failure the balance grid is cleared, so it never shows figures for a different
			' cash box.
			GridControl2.DataSource = ""
			If Baglan.State = ConnectionState.Open Then Baglan.Close()

			Msg.Hata(ex)
		End Try
	End Sub
	Private Sub GridViewKasaFisHar_FocusedRowObjectChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs)
		Try
			Dim KasKod As String = ""
			' A negative handle means no data row is focused, so the header cash code is used. A
			' data row with an empty KASHARKASKOD also falls back to the header code.
			If Not GridViewKasaFisHar.FocusedRowHandle < 0 Then
				KasKod = GridViewKasaFisHar.GetFocusedRowCellValue("KASHARKASKOD").ToString.Trim

				If KasKod = "" Then KasKod = txtkasfiskod.Text.Trim

			Else
				KasKod = txtkasfiskod.Text.Trim

			End If
			' This check repeats KasaBakiye's own empty guard, so an empty code never reaches the
			' query.
			If KasKod = "" Then
				GridControl2.DataSource = ""
				Exit Sub
			End If

			KasaBakiye(KasKod)
		Catch ex As Exception
			Msg.Hata(ex)

		End Try
	End Sub

	Private Sub KasaKod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub frm_kasfis_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

		Try
			' The form is shown before the focus call, because Focus only succeeds on a visible
			' control.
			MyBase.Show()
			txtkasfistar.Focus()
		Catch ex As Exception
			Msg.Hata(ex)

		End Try
	End Sub
	''' <summary>
	''' One handler serves all four navigation buttons and tells them apart by the clicked item's
	''' Name.
	''' </summary>
	Private Sub btnOnceki_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOnceki.ItemClick, btnSonraki.ItemClick, btnSon.ItemClick, btnIlk.ItemClick

		Try

			If Baglan.State = ConnectionState.Open Then Baglan.Close()

			Baglan.Open()

			Dim oSQL As New SqlClient.SqlCommand
			oSQL.Connection = Baglan
			Dim FisRefNo As Integer

			If e.Item.Name = btnOnceki.Name Then
				' Previous and next are limited to vouchers of type TipFis.KASFTNO. With current
				' refno 120, previous returns the largest refno below 120 and next returns the
				' smallest above it.
				oSQL.CommandText = "select TOP 1 KASFISREFNO from " + SirketName + "..KASAFIS WITH(NOLOCK) " + _
								   "WHERE KASFISREFNO<@RefNo " + _
								   "AND KASFISTIPI=@FisTipi ORDER BY KASFISREFNO DESC"
			ElseIf e.Item.Name = btnSonraki.Name Then
				oSQL.CommandText = "select TOP 1 KASFISREFNO from " + SirketName + "..KASAFIS WITH(NOLOCK) " + _
								   "WHERE KASFISREFNO>@RefNo " + _
								   "AND KASFISTIPI=@FisTipi ORDER BY KASFISREFNO asc"
			ElseIf e.Item.Name = btnIlk.Name Then
				' First and last have no type filter. First returns the smallest refno up to the
				' current one, and last returns the largest refno from the current one upward.
				oSQL.CommandText = "select TOP 1 KASFISREFNO from " + SirketName + "..KASAFIS WITH(NOLOCK) " + _
								   "WHERE KASFISREFNO<=@RefNo ORDER BY KASFISREFNO ASC"
			ElseIf e.Item.Name = btnSon.Name Then
				oSQL.CommandText = "select TOP 1 KASFISREFNO from " + SirketName + "..KASAFIS WITH(NOLOCK) " + _
								   "WHERE KASFISREFNO>=@RefNo ORDER BY KASFISREFNO DESC"
			End If
			oSQL.Parameters.AddWithValue("@RefNo", txtkasfisrefno.Text.Trim)
			oSQL.Parameters.AddWithValue("@FisTipi", CStr(TipFis.KASFTNO))


			Dim oReader As SqlDataReader = oSQL.ExecuteReader

			' The reader and connection are both closed before eski_kasa_fisi runs, so the shared
			' connection is free when the load starts. When no row is found, a message is shown
			' and the current voucher stays on screen.
			If oReader.Read = True Then
				FisRefNo = oReader("KASFISREFNO").ToString.Trim
				oReader.Close()
				If Baglan.State = ConnectionState.Open Then Baglan.Close()
				eski_kasa_fisi(FisRefNo.ToString)
			Else
				oReader.Close()
				If Baglan.State = ConnectionState.Open Then Baglan.Close()
				Msg.Mesaj("Kayıt Bulunamadı ...", True)
				Exit Sub
			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub btnSatirEkle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatirEkle.ItemClick
		Try
			Obredex.Views.Grid.ArayaSatir(GridViewKasaFisHar)
		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub btnSatırSil_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatırSil.ItemClick

		Try
			' Only data rows have non-negative handles. Totals are recomputed afterwards even when
			' nothing was deleted.
			If GridViewKasaFisHar.FocusedRowHandle >= 0 Then
				GridViewKasaFisHar.DeleteRow(GridViewKasaFisHar.FocusedRowHandle)
			End If
			Kasa_alttoplam()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub btnOtoGenislik_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOtoGenislik.ItemClick

		Try
			GridViewKasaFisHar.BestFitColumns()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub btnYukari_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYukari.ItemClick
		Try
			Dim VGrid As New Obredex.Views.Grid(GridViewKasaFisHar)
			VGrid.UpRow()

		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub btnAsagi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAsagi.ItemClick
		Try
			Dim Vgrid As New Obredex.Views.Grid(GridViewKasaFisHar)
			Vgrid.DownRow()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub btnKopyala_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKopyala.ItemClick

		Try
			Obredex.Views.Grid.CopyRow(GridViewKasaFisHar)
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub btnDisardanAl_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisardanAl.ItemClick

		Try
			' The import window opens modelessly and receives the line grid view and the cash
			' movement module, so it can add rows to this grid while the form stays usable.
			Dim x As New ObredexForms.FrmImports(GridViewKasaFisHar, Obredex.Enums.Moduller.KasaHareketler)
			x.Show()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub btnYapistir_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYapistir.ItemClick
	End Sub

	Private Sub btnDisaVer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisaVer.ItemClick
		Try
			' The export runs modally on the line grid, using the title "Kasa Hareketleri".
			Dim x As New ObredexForms.FrmExport(GridViewKasaFisHar, "Kasa Hareketleri")
			x.ShowDialog()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try


	End Sub

	Private Sub btnKolonSecimi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKolonSecimi.ItemClick
		Try
			GridViewKasaFisHar.ShowCustomization()
		Catch ex As Exception
			Msg.Hata(ex)
		End Try
	End Sub

	Private Sub btnListe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnListe.ItemClick

		Try

			' The permission check runs before the list opens, and a refused check exits without
			' showing anything.
			If Not Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisListe, True) Then Exit Sub

			Dim x As New FrmListKasaFis(True)


			If x.ShowDialog = Windows.Forms.DialogResult.OK Then

				' When header fields have unsaved edits, loading the chosen voucher requires
				' confirmation. Cancelling keeps the current edits.
				If bekle = True Then
					If Msg.Sor(Msg.AskAdd, True) <> Windows.Forms.DialogResult.OK Then
						Exit Sub
					End If
				End If

				eski_kasa_fisi(x.Result(0).FisRefNo)

			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub
	''' <summary>
	''' Any change in the listed header boxes marks the voucher as edited. Only the close prompt and
	''' the list-load prompt read this flag.
	''' </summary>
	Private Sub txtkasfisad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkasfisevrakno3.TextChanged, txtkasfisevrakno2.TextChanged, txtKasFisKarKod.TextChanged, txtkasfiskod.TextChanged, txtkasfismasmer.TextChanged, txtkasfisisyeri.TextChanged, txtkasfisaciklama3.TextChanged, txtkasfisaciklama2.TextChanged, txtkasfisonayaciklama.TextChanged, txtkasfiskontrolaciklama.TextChanged, txtkasfishazaciklama.TextChanged, txtkasfishaztar.TextChanged, txtkasfiskontroltar.TextChanged, txtkasfisonaytar.TextChanged, txtkasfisonaykod.TextChanged, txtkasfiskontrolkod.TextChanged, txtkasfishazkod.TextChanged, txtkasfisdovtur.TextChanged, txtkasfisdovkod.TextChanged, txtkasfissevno.TextChanged, txtkasfistransrefno.TextChanged, txtkasfistranstar.TextChanged, txtkasfistopkasrefno.TextChanged, txtkasfismuhrefno.TextChanged, txtkasfistopcarrefno.TextChanged, txtkasfiskaynak.TextChanged, txtkasfiskarsirefno.TextChanged, txtkasfisdovtar.TextChanged, txtkasfistar.TextChanged, txtkasfisaciklama1.TextChanged, txtkasfisevrakno1.TextChanged, txtkasfisdovtutar.TextChanged, txtkasfisdovkur.TextChanged, txtkasfisad.TextChanged, txtKasFisKarAd.TextChanged
		Try
			bekle = True

		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub btnYeni_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeni.ItemClick

		Try

			' A new voucher needs the save permission, and the type chosen in the type list
			' decides which kind of voucher Yeni_kasa_fisi starts.
			If Not Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisKayit, True) Then Exit Sub


			Dim x As New FrmKasaFisTipList
			If x.ShowDialog = Windows.Forms.DialogResult.OK Then

				Dim FisTipNo As Integer
				FisTipNo = x.Result(0).FisTipNo

				Yeni_kasa_fisi(FisTipNo)

			End If
		Catch ex As Exception
			Msg.Hata(ex)
		End Try

	End Sub

	Private Sub txtkasfisrefno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtkasfisrefno.TextChanged

		Try

			' An exact "0" or empty refno means no saved voucher is loaded. Delete, print and all
			' four navigation buttons are then disabled, and they are re-enabled for any other
			' text. The check uses the untrimmed text.
			If txtkasfisrefno.Text = "0" Or txtkasfisrefno.Text = "" Then
				btnSil.Enabled = False
				btnYazdir.Enabled = False
				btnSon.Enabled = False
				btnIlk.Enabled = False
				btnSonraki.Enabled = False
				btnOnceki.Enabled = False

			Else
				btnSil.Enabled = True
				btnYazdir.Enabled = True
				btnSon.Enabled = True
				btnIlk.Enabled = True
				btnSonraki.Enabled = True
				btnOnceki.Enabled = True
			End If

		Catch ex As Exception
			Msg.Hata(ex)
		End Try


	End Sub

End Class
