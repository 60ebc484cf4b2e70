' Loads one cash card into this form's editors, shows its monthly debit and credit pivot and its
' balance per currency, and lets the user step to neighbouring cards by key order. Each method
' that reads data closes the shared connection Baglan, opens it again, and closes it when done.
' The bekle flag is set by every edit event and cleared after a load, and it decides whether
' closing the form or moving to another card asks for confirmation. The text "Eski Kart" in
' txtdurum switches the form into its loaded-card state, and the movement list is fetched only
' when its tab is selected.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Yetki

Partial Public Class FrmKasaKarti
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Kart"

    ''' <summary>
    ''' Loads the card whose KASKOD matches. When no row matches, only the reader and connection are
    ''' closed, so the form keeps whatever it showed before.
    ''' </summary>
    Public Sub eski_kasakart(kaskod As String)
        Try

            ' If the view permission check fails, the method returns before any query runs.
            If Yetki.Kasa(Kasa.Goruntule, True) = False Then Exit Sub


            ' An already open SqlConnection throws if Open is called again, so it is closed first
            ' to make the following Open always valid.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim komut As New SqlClient.SqlCommand

            komut.Connection = Baglan

            komut.CommandText = "select TOP 1  * FROM KASAKART WHERE KASKOD=@KASKOD"
            ' A Nothing argument is turned into an empty string, so the parameter always has a
            ' value.
            komut.Parameters.AddWithValue("@KASKOD", If(kaskod, ""))

            Dim oku As SqlClient.SqlDataReader

            oku = komut.ExecuteReader

            If oku.Read = True Then

                ' Each column goes through ToString.Trim, so a DBNull becomes empty text and
                ' padded values lose their trailing spaces.
                txtkaskod.Text = oku("KASKOD").ToString.Trim

                txtkasadi.Text = oku("KASADI").ToString.Trim
                txtkasadi2.Text = oku("KASADI2").ToString.Trim
                txtkasadi3.Text = oku("KASADI3").ToString.Trim

                txtkasyetkili.Text = oku("KASYETKILI").ToString.Trim
                txtkasyetkili2.Text = oku("KASYETKILI2").ToString.Trim
                txtkasyetkili3.Text = oku("KASYETKILI3").ToString.Trim

                txtkasacik1.Text = oku("KASACIK1").ToString.Trim
                txtkasacik2.Text = oku("KASACIK2").ToString.Trim
                txtkasacik3.Text = oku("KASACIK3").ToString.Trim
                txtkasacik4.Text = oku("KASACIK4").ToString.Trim
                txtkasacik5.Text = oku("KASACIK5").ToString.Trim

                txtkasozkod1.Text = oku("KASOZKOD1").ToString.Trim
                txtkasozkod2.Text = oku("KASOZKOD2").ToString.Trim
                txtkasozkod3.Text = oku("KASOZKOD3").ToString.Trim
                txtkasozkod4.Text = oku("KASOZKOD4").ToString.Trim
                txtkasozkod5.Text = oku("KASOZKOD5").ToString.Trim

                txtkasmuhkodu.Text = oku("KASMUHKODU").ToString.Trim

                txtkassevno.Text = oku("KASSEVNO").ToString.Trim

                txtkasdovkod.Text = oku("KASDOVKOD").ToString.Trim
                txtkasdovtur.Text = oku("KASDOVTUR").ToString.Trim

                ' CInt throws on a null or non-numeric flag. The outer Catch then reports the
                ' error, and the fields below and both grids are not filled.
                txtkascalflag.EditValue = CInt(oku("KASCALFLAG").ToString.Trim)
                txtkastersbak.EditValue = CInt(oku("KASTERSBAK").ToString.Trim)
                txtkastarkontrol.EditValue = CInt(oku("KASTARKONT").ToString.Trim)

                ' A date in year 1900 is shown as blank, and any other date is parsed and shown.
                ' This first editor receives the Date through EditValue, while the next two
                ' receive it through Text.
                txtkassontahsiltar.EditValue = If(CDate(oku("KASSONTAHTAR").ToString).Year = 1900, "", CDate(oku("KASSONTAHTAR").ToString))
                txtkassontediyetar.Text = If(CDate(oku("KASSONTEDTAR").ToString).Year = 1900, "", CDate(oku("KASSONTEDTAR").ToString))
                txtkassononaytar.Text = If(CDate(oku("KASONAYTAR").ToString).Year = 1900, "", CDate(oku("KASONAYTAR").ToString))

                txtkasenaz.Text = oku("KASENAZTUT").ToString.Trim
                txtkasencok.Text = oku("KASENFAZLATUT").ToString.Trim


                ' Every assignment above fires txtkasadi_TextChanged, which sets bekle to True.
                ' Clearing it only here keeps a freshly loaded card from counting as edited.
                bekle = False

                ' This tab is not tabHareket, so the tab-change handler does not load movements
                ' here.
                XtraTabControl1.SelectedTabPage = tabBakiyeBilgi

                ' This assignment fires txtdurum_EditValueChanged, which locks the key editor and
                ' enables the navigation and movement buttons.
                txtdurum.Text = "Eski Kart"

                ' The reader has to be closed before the same command and connection run the
                ' adapter queries below, because an open reader blocks further commands on the
                ' connection.
                oku.Close()

                Try

                    ' Movements are grouped by year and month. Flag 1 amounts add to BORC and flag
                    ' 2 amounts add to ALACAK. For example, 100 with flag 1 and 40 with flag 2 in
                    ' one month give BORC 100 and ALACAK 40.
                    komut.CommandText = "select MONTH(KASHARTAR) AS AY,YEAR(KASHARTAR) AS YIL,
                SUM(CASE WHEN KASHARGCFLAG=1 THEN KASHARTUTAR ELSE 0 END) BORC,
                SUM(CASE WHEN KASHARGCFLAG=2 THEN KASHARTUTAR ELSE 0 END) ALACAK  from KASAHAR WITH(NOLOCK) WHERE KASHARKASKOD=@KASKOD
                GROUP BY MONTH(KASHARTAR),YEAR(KASHARTAR) ORDER BY YIL,AY"
                    ' The parameter is rebuilt from the key editor, which now holds the KASKOD
                    ' that was just read.
                    komut.Parameters.Clear()
                    komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)

                    Dim Da As New SqlClient.SqlDataAdapter(komut)
                    Dim Dt As New DataTable
                    Da.Fill(Dt)
                    PivotGridControl1.DataSource = Dt


                    ' The inner query sums per currency code and maps 'TL' and empty codes to
                    ' 'TL'; the outer query merges those groups. For example, code '' with borc 50
                    ' plus code 'TL' with borc 30 and alacak 20 give one TL row with BORC 80,
                    ' ALACAK 20 and BAKIYE1 60.
                    komut.CommandText = "SELECT KASDOVKOD=T1.DOVIZTURU,BORC=SUM(T1.KASBORC),ALACAK=SUM(T1.KASALACAK),BAKIYE1=SUM(T1.KASBORC)-SUM(T1.KASALACAK)
                                        FROM (
                                            SELECT 
                                                KASDOVKOD,
                                                KASBORC= SUM(KASBORC),
                                                KASALACAK=SUM(KASALACAK),
                                                DOVIZTURU=CASE WHEN KASDOVKOD='TL' OR KASDOVKOD='' THEN 'TL' ELSE KASDOVKOD END
                                            FROM KASMIZDEGER  WHERE KASKOD=@KASKOD GROUP BY  KASDOVKOD
                                        ) AS T1 GROUP BY T1.DOVIZTURU ORDER BY T1.DOVIZTURU DESC"
                    Dim Dt1 As New DataTable
                    ' The adapter's select command is komut itself, so this Fill runs the new text
                    ' with the same @KASKOD parameter.
                    Da.Fill(Dt1)
                    GridControl1.DataSource = Dt1

                Catch ex As Exception
                    ' On failure the pivot source is set to an empty string, and GridControl1
                    ' keeps whatever it had before.
                    PivotGridControl1.DataSource = ""
                    Msg.Hata(ex)
                End Try

                ' The reader was already closed above, and closing a SqlDataReader a second time
                ' has no effect.
                oku.Close()
            Else
                oku.Close()

            End If
            ' The connection is closed only on this path. After an exception the next method that
            ' reads data closes it before opening.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Any edit in the listed editors, including the programmatic fills done by eski_kasakart,
    ''' marks the card as having unsaved changes.
    ''' </summary>
    Private Sub txtkasadi_TextChanged(sender As Object, e As EventArgs) Handles txtkasyetkili3.TextChanged, txtkasyetkili2.TextChanged, txtkasyetkili.TextChanged, txtkasadi3.TextChanged, txtkasadi2.TextChanged, txtkasadi.TextChanged, txtkasenaz.TextChanged, txtkassevno.TextChanged, txtkasacik5.TextChanged, txtkasacik4.TextChanged, txtkasacik3.TextChanged, txtkasacik2.TextChanged, txtkasacik1.TextChanged, txtkasdovkod.TextChanged, txtkasdovtur.TextChanged, txtkassontahsiltar.TextChanged, txtkassontediyetar.TextChanged, txtkassononaytar.TextChanged, txtkasozkod1.TextChanged, txtkasozkod2.TextChanged, txtkasozkod3.TextChanged, txtkasozkod4.TextChanged, txtkasozkod5.TextChanged, txtkasmuhkodu.TextChanged, txtkascalflag.TextChanged, txtkastarkontrol.TextChanged, txtkastersbak.TextChanged, txtkasencok.TextChanged, txtkaskod.TextChanged
        Try


            bekle = True

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub frm_kasa_kart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' The user is asked only when bekle is set. OK lets the form close, and any other
            ' answer cancels closing.
            If bekle = True Then
                If Msg.Sor(Msg.AskCloseSave, True) = DialogResult.OK Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub txtkasmuhkodu_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasmuhkodu.ButtonClick
        Try

            ' Button 0 picks an account from a list and writes the first result's HesKod into the
            ' clicked editor. Button 1 opens the account card for the current code, or a new
            ' account when the code is blank.
            If e.Button.Index = 0 Then
                Dim Frm As New ObredexMuhasebeForms.FrmListMuhasebe(True)
                If Frm.ShowDialog = DialogResult.OK Then
                    TryCast(sender, DevExpress.XtraEditors.ButtonEdit).Text = Frm.Result(0).HesKod
                End If

            ElseIf e.Button.Index = 1 Then
                Dim Frm As New ObredexMuhasebeForms.FrmMuhasebeKarti

                If txtkasmuhkodu.Text.Trim = "" Then
                    Frm.YeniMuhasebeHesap()
                Else
                    Frm.Eski_Hesap(txtkasmuhkodu.Text.Trim)
                End If

                Frm.ShowDialog()
            End If

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub GridControl2_DoubleClick(sender As Object, e As EventArgs) Handles GridControl2.DoubleClick, btnHareketDuzenle.ItemClick
        Try

            ' Negative row handles mean no data row is focused, so nothing opens. Otherwise the
            ' receipt is opened by the focused row's KASHARREFNO.
            If GridViewKasaHareket.FocusedRowHandle >= 0 Then
                Dim Frm As New FrmKasaFis
                Frm.eski_kasa_fisi(GridViewKasaHareket.GetFocusedRowCellValue("KASHARREFNO").ToString)
                Frm.ShowDialog()
            End If

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub txtdurum_EditValueChanged(sender As Object, e As EventArgs) Handles txtdurum.EditValueChanged
        Try

            ' Only the exact trimmed text "Eski Kart" enables the loaded-card controls and locks
            ' the key. Any other text gives the new-card layout, with the key editable and the
            ' navigation, movement, export and print buttons disabled.
            If txtdurum.Text.Trim = "Eski Kart" Then
                GroupControl7.Enabled = True
                txtkaskod.Properties.ReadOnly = True
                btnSil.Enabled = True
                btnDetayBilgi.Enabled = True
                btnSon.Enabled = True
                btnIlk.Enabled = True
                btnSonraki.Enabled = True
                btnOnceki.Enabled = True
                btnYeniHareket.Enabled = True
                btnHareketDuzenle.Enabled = True
                btnYenile.Enabled = True
                btnDisaVer.Enabled = True
                txtdurum.BackColor = Color.Red
                txtdurum.ForeColor = Color.White
                btnYazdir.Enabled = True
            Else
                GroupControl7.Enabled = False
                txtkaskod.Properties.ReadOnly = False
                btnSil.Enabled = False
                btnDetayBilgi.Enabled = False
                btnSon.Enabled = False
                btnIlk.Enabled = False
                btnSonraki.Enabled = False
                btnOnceki.Enabled = False
                btnYeniHareket.Enabled = False
                btnHareketDuzenle.Enabled = False
                btnYenile.Enabled = False
                btnDisaVer.Enabled = False
                txtdurum.BackColor = Color.Transparent
                txtdurum.ForeColor = Color.Black
                btnYazdir.Enabled = False
            End If

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub txtkasdovtur_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasdovtur.ButtonClick
        Try

            Dim Frm As New ObredexForms.FrmListDovizTur
            ' The currency type is written only when the picker closes with OK, and only the first
            ' result is used.
            If Frm.ShowDialog = DialogResult.OK Then
                txtkasdovtur.Text = Frm.Result(0).DovTurKod.Trim
            End If

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub txtkasdovkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasdovkod.ButtonClick
        Try

            Dim Frm As New ObredexForms.FrmListDovizKod
            ' The currency code is written only when the picker closes with OK, and only the first
            ' result is used.
            If Frm.ShowDialog = DialogResult.OK Then
                txtkasdovkod.Text = Frm.Result(0).DovKod.Trim
            End If
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

#End Region

#Region "Giriş İşlemleri Button"
    Private Sub ExceleVerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try

            ' Exports the current movement grid view under the title "Kasa Hareket Listesi".
            Export.Excel(GridViewKasaHareket, "Kasa Hareket Listesi", ObredexCommon.Obredex.Editors.Exports.ExcelFormat.Xlsx)
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub WordeVerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try

            Export.Word(GridViewKasaHareket, "Kasa Hareket Listesi", ObredexCommon.Obredex.Editors.Exports.WordFormat.Docx)
        Catch ex As Exception
            Msg.Hata(ex)

        End Try

    End Sub

    Private Sub PdfeVerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try

            Export.Pdf(GridViewKasaHareket, "Kasa Hareket Listesi")
        Catch ex As Exception
            Msg.Hata(ex)

        End Try

    End Sub

#End Region

#Region "HareketBilgi"

    ''' <summary>
    ''' Fills the movement grid for the current key after its own permission check. The left joins
    ''' keep movements that have no matching receipt or receipt type, and those rows show a null
    ''' KASFTKOD.
    ''' </summary>
    Public Sub HareketGetir()
        Try

            If Yetki.Kasa(Kasa.KasaBanka_Goruntule, True) = False Then Exit Sub

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim komut As New SqlClient.SqlCommand
            komut.Connection = Baglan

            ' The test uses the untrimmed text, but the query parameter uses the trimmed text.
            If txtkaskod.Text <> "" Then

                komut.CommandText = "SELECT KASHARTAR,KASHARREFNO,KASHARISTIPKOD,KASHARCARKOD,KASHARCARUNVAN,KASHARACIKLAMA,KASHARGCFLAG,KASHARTUTAR,T3.KASFTKOD,KASHARDOVKOD,KASHARDOVTUTAR 
                                    FROM KASAHAR WITH(NOLOCK) 
                                    LEFT JOIN KASAFIS T2 WITH(NOLOCK) ON (KASAHAR.KASHARREFNO=T2.KASFISREFNO)
                                    LEFT JOIN KASFISTIP T3 WITH (NOLOCK) On (T2.KASFISTIPI=T3.KASFTNO)
                                    WHERE  KASHARKASKOD=@KASKOD"
                komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)

                Dim DA As New SqlClient.SqlDataAdapter(komut)
                Dim DT As New DataTable
                DA.Fill(DT)
                GridControl2.DataSource = DT

            Else
                GridControl2.DataSource = ""

            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()

        Catch ex As Exception
            Msg.Hata(ex)

            ' On error the connection is closed and the grid source is reset, so a failed load
            ' leaves no stale movements.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            GridControl2.DataSource = ""

        End Try
    End Sub

#End Region

#Region "KasaKartTab"

    Private Sub XtraTabControl1_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Try

            ' Movements are queried again each time this tab becomes selected, so returning to the
            ' tab refreshes the list.
            If e.Page.Name = tabHareket.Name Then

                HareketGetir()

            End If

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

#End Region


#Region "KartGezinti"
    Private Sub btnSonraki_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSonraki.ItemClick, btnOnceki.ItemClick, btnIlk.ItemClick, btnSon.ItemClick
        Try

            ' Navigation does nothing unless a card is loaded, because next and previous are
            ' computed from the current key.
            If txtdurum.Text.Trim = "Eski Kart" Then

                ' When there are unsaved edits, OK continues to the next card and any other answer
                ' stops here without changes.
                If bekle = True Then
                    If Msg.Sor("Ekrandaki Bilgi Kayıt Edilmemiş ..." & vbCrLf & "Yinede Devam Etmek İstediğinizden Emin misiniz ...", True) = DialogResult.OK Then

                    Else
                        Exit Sub
                    End If
                End If

                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()

                Dim komut As New SqlClient.SqlCommand
                komut.Connection = Baglan

                ' Next takes the smallest key greater than the current one, and previous takes the
                ' largest key that is smaller. First and last ignore the current key. Keys compare
                ' as strings, so "10" comes before "9".
                If e.Item.Name = btnSonraki.Name Then
                    komut.CommandText = "select TOP 1 KASKOD from KASAKART WITH(NOLOCK) WHERE KASKOD>@KASKOD ORDER BY KASKOD ASC"
                    komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)

                ElseIf e.Item.Name = btnOnceki.Name Then
                    komut.CommandText = "select TOP 1 KASKOD from KASAKART WITH(NOLOCK) WHERE KASKOD<@KASKOD ORDER BY KASKOD DESC"
                    komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)

                ElseIf e.Item.Name = btnIlk.Name Then
                    komut.CommandText = "select TOP 1 KASKOD from KASAKART WITH(NOLOCK) ORDER BY KASKOD ASC"

                ElseIf e.Item.Name = btnSon.Name Then
                    komut.CommandText = "select TOP 1 KASKOD from KASAKART WITH(NOLOCK) ORDER BY KASKOD DESC"

                End If

                Dim oku As SqlClient.SqlDataReader
                oku = komut.ExecuteReader
                If oku.Read = True Then

                    Dim kod As String = oku("KASKOD").ToString.Trim
                    ' The reader and connection are released before eski_kasakart runs, because
                    ' that method closes and reopens Baglan itself.
                    oku.Close()

                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                    eski_kasakart(kod)

                Else
                    oku.Close()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    ' Reached at either end of the key order or when the table is empty; the
                    ' loaded card stays on screen.
                    Msg.Mesaj("Kayıt Bulunamadı ...", True)
                End If

            End If

        Catch ex As Exception

            Msg.Hata(ex)

        End Try
    End Sub

#End Region

End Class
