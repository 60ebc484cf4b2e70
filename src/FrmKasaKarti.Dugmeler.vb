' Toolbar and editor handlers for the cash box card form, which uses the text of txtdurum as its
' mode: "Yeni Kart" for a card not yet saved and "Eski Kart" for one loaded from KASAKART. Each
' database handler closes the shared Baglan connection if it is open, reopens it, runs
' parameterised commands and closes it again on every exit path. Saving and deleting wrap their
' writes in one transaction that also maintains the module's SIRKETLOG entry. The bekle flag marks
' unsaved screen data: it makes the new-card and open-card handlers ask before discarding it, and
' a successful save clears it. Other handlers open lookup, movement, cash book, export, print and
' record-info dialogs for the code in txtkaskod.
Imports ObredexCommon.Islemler
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.SQL
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Yetki
Imports ObredexForms
Imports ObredexCariForms
Imports ObredexMuhasebeForms
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Data.Create
Imports ObredexCommon.Obredex

Partial Public Class FrmKasaKarti
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared by the Save and Save-and-New buttons. It checks permission by mode, validates the
    ''' code and the accounting code, asks for confirmation, then replaces the card inside one
    ''' transaction. Any early exit closes Baglan before returning.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick, btnKaydetYeni.ItemClick
        Try
            'Yetki Kontrolü
            If txtdurum.Text = "Yeni Kart" Then
                ' New cards need the new-record right and existing cards need the update right; a
                ' False result leaves without touching the database.
                If Yetki.Kasa(Obredex.Yetki.Kasa.YeniKayıt, True) = True Then
                Else
                    Exit Sub
                End If
            Else
                If Yetki.Kasa(Obredex.Yetki.Kasa.Guncelle, True) = True Then
                Else
                    Exit Sub
                End If
            End If

            ' For an existing card, a user whose KulSevNo is above the card's stored level is
            ' refused; a card at level 3 opened by a user at level 5 gives 3 < 5 and stops here.
            If txtdurum.Text.Trim = "Eski Kart" Then
                If CDbl(txtkassevno.Text.Trim) < KulSevNo Then Msg.Mesaj("Kullanıcı Yetki Hatası ...", True) : Exit Sub
            End If

            If txtkaskod.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Kasa Kodu Giriniz..", True) : Exit Sub
            End If

            ' Closing before opening resets Baglan whatever state an earlier handler left it in.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            Komut.CommandText = "select KASKOD from KASAKART WITH(NOLOCK) WHERE KASKOD=@KASKOD"
            Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
            Dim Dr As SqlClient.SqlDataReader = Komut.ExecuteReader
            ' A matching code only blocks the save in new-card mode; for an existing card the
            ' match is expected and the reader is just closed.
            If Dr.Read = True And txtdurum.Text = "Yeni Kart" Then
                Dr.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Msg.Mesaj("Belirtmiş Olduğunuz Kasa Kodu Daha Önce Tanımlanmış ...", True) : Exit Sub
            Else
                Dr.Close()
            End If

            ' An empty accounting code is allowed; a non-empty one must exist in MUHHESAP,
            ' otherwise focus returns to that editor.
            If txtkasmuhkodu.Text.Trim <> "" Then
                Komut.CommandText = "SELECT TOP 1 MUHKOD FROM MUHHESAP WITH(NOLOCK) WHERE MUHKOD=@MUHKOD"
                Komut.Parameters.Clear()
                Komut.Parameters.AddWithValue("@MUHKOD", txtkasmuhkodu.Text.Trim)
                Dr = Komut.ExecuteReader
                If Dr.Read = True Then
                    Dr.Close()
                Else
                    Dr.Close()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Msg.Mesaj("Seçmiş Olduğunuz Muhasebe Kartı Tabloda Kayıtlı Değil ...", True) : txtkasmuhkodu.Focus() : Exit Sub
                End If
            End If

            ' Declining the save prompt closes the connection and writes nothing.
            If Msg.Sor(Msg.AskSave, False) = Windows.Forms.DialogResult.OK Then
            Else
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If

            ' Every command from here on is bound to this transaction, so the lock, card, balance
            ' and log changes commit or roll back together.
            Dim Tran As SqlClient.SqlTransaction = Baglan.BeginTransaction
            Komut.Transaction = Tran
            Try
                ' The module's LOCKTABLE row is read and then deleted inside the transaction. Only
                ' the new-card branch below inserts it again, with LOCKDEGER 0.
                Komut.CommandText = " Select * from LOCKTABLE WHERE LOCKMODUL='" & Moduller.Kasa & "'"
                Komut.ExecuteNonQuery()

                Komut.CommandText = "DELETE FROM LOCKTABLE WHERE LOCKMODUL='" & Moduller.Kasa & "'" : Komut.ExecuteNonQuery()

                ' Saving always deletes the row with this code and inserts it again, so create and
                ' update share one INSERT that rewrites every listed column from the form.
                Komut.CommandText = "DELETE FROM KASAKART WHERE KASKOD=@KASKOD"
                Komut.Parameters.Clear()
                Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
                Komut.ExecuteNonQuery()

                Komut.CommandText = "INSERT KASAKART 
                (KASKOD,KASADI,KASADI2,KASADI3,KASYETKILI,KASYETKILI2,KASYETKILI3,KASACIK1,KASACIK2,KASACIK3,KASACIK4,
                KASACIK5,KASOZKOD1,KASOZKOD2,KASOZKOD3,KASOZKOD4,KASOZKOD5,KASMUHKODU,KASSEVNO,KASDOVKOD,KASDOVTUR,KASCALFLAG,
                KASTERSBAK,KASTARKONT,KASENAZTUT,KASENFAZLATUT,KASSONTAHTAR,KASSONTEDTAR,KASONAYTAR)
                VALUES (@KASKOD,@KASADI,@KASADI2 ,
                        @KASADI3,@KASYETKILI,@KASYETKILI2,
                        @KASYETKILI3,@KASACIK1,@KASACIK2 ,
                        @KASACIK3,@KASACIK4,@KASACIK5 ,
                        @KASOZKOD1,@KASOZKOD2,@KASOZKOD3,
                        @KASOZKOD4,@KASOZKOD5,@KASMUHKODU,
                        @KASSEVNO ,@KASDOVKOD,@KASDOVTUR,
                        @KASCALFLAG,@KASTERSBAK,@KASTARKONT,
                        @KASENAZTUT,
                        @KASENFAZLATUT,@KASSONTAHTAR,@KASSONTEDTAR,@KASONAYTAR )"
                Komut.Parameters.Clear()
                Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
                Komut.Parameters.AddWithValue("@KASADI", txtkasadi.Text.Trim)
                Komut.Parameters.AddWithValue("@KASADI2", txtkasadi2.Text.Trim)
                Komut.Parameters.AddWithValue("@KASADI3", txtkasadi3.Text.Trim)
                Komut.Parameters.AddWithValue("@KASYETKILI", txtkasyetkili.Text.Trim)
                Komut.Parameters.AddWithValue("@KASYETKILI2", txtkasyetkili2.Text.Trim)
                Komut.Parameters.AddWithValue("@KASYETKILI3", txtkasyetkili3.Text.Trim)
                Komut.Parameters.AddWithValue("@KASACIK1", txtkasacik1.Text.Trim)
                Komut.Parameters.AddWithValue("@KASACIK2", txtkasacik2.Text.Trim)
                Komut.Parameters.AddWithValue("@KASACIK3", txtkasacik3.Text.Trim)
                Komut.Parameters.AddWithValue("@KASACIK4", txtkasacik4.Text.Trim)
                Komut.Parameters.AddWithValue("@KASACIK5", txtkasacik5.Text.Trim)
                Komut.Parameters.AddWithValue("@KASOZKOD1", txtkasozkod1.Text.Trim)
                Komut.Parameters.AddWithValue("@KASOZKOD2", txtkasozkod2.Text.Trim)
                Komut.Parameters.AddWithValue("@KASOZKOD3", txtkasozkod3.Text.Trim)
                Komut.Parameters.AddWithValue("@KASOZKOD4", txtkasozkod4.Text.Trim)
                Komut.Parameters.AddWithValue("@KASOZKOD5", txtkasozkod5.Text.Trim)
                Komut.Parameters.AddWithValue("@KASMUHKODU", txtkasmuhkodu.Text.Trim)
                ' A new card takes the current user's KulSevNo as its level; an existing card
                ' keeps the level shown on screen.
                Komut.Parameters.AddWithValue("@KASSEVNO", If(txtdurum.Text.Trim = "Yeni Kart", KulSevNo.ToString, txtkassevno.Text.Trim))
                Komut.Parameters.AddWithValue("@KASDOVKOD", txtkasdovkod.Text.Trim)
                Komut.Parameters.AddWithValue("@KASDOVTUR", txtkasdovtur.Text.Trim)
                ' These three values come from the editors' EditValue rather than their Text.
                Komut.Parameters.AddWithValue("@KASCALFLAG", txtkascalflag.EditValue.ToString.Trim)
                Komut.Parameters.AddWithValue("@KASTERSBAK", txtkastersbak.EditValue.ToString.Trim)
                Komut.Parameters.AddWithValue("@KASTARKONT", txtkastarkontrol.EditValue.ToString.Trim)
                ' Empty means 0. Otherwise the text is parsed as a decimal with the current culture
                ' and given a dot as the decimal separator, so 1234,50 is sent as "1234.50".
                Komut.Parameters.AddWithValue("@KASENAZTUT", If(txtkasenaz.Text.Trim = "", "0", Replace(CDec(txtkasenaz.Text).ToString.Trim, ",", ".")))
                Komut.Parameters.AddWithValue("@KASENFAZLATUT", If(txtkasencok.Text.Trim = "", "0", Replace(CDec(txtkasencok.Text).ToString.Trim, ",", ".")))
                ' Empty date editors are stored as 1 January 1900; any other text is converted
                ' with CDate.
                Komut.Parameters.AddWithValue("@KASSONTAHTAR", If(txtkassontahsiltar.Text.Trim = "", #1/1/1900#, CDate(txtkassontahsiltar.Text)))
                Komut.Parameters.AddWithValue("@KASSONTEDTAR", If(txtkassontediyetar.Text.Trim = "", #1/1/1900#, CDate(txtkassontediyetar.Text)))
                Komut.Parameters.AddWithValue("@KASONAYTAR", If(txtkassononaytar.Text.Trim = "", #1/1/1900#, CDate(txtkassononaytar.Text)))
                Komut.ExecuteNonQuery()

                ' The command still carries the open transaction when Mizan receives it; its
                ' parameters are cleared so the INSERT's values are not passed along.
                Komut.Parameters.Clear()
                Dim DbMizan As New Obredex.Data.Eta.Mizan(Komut)
                DbMizan.Kasa(txtkaskod.Text.Trim)

                ' An existing card only updates the last-user and last-date columns of its
                ' SIRKETLOG row, so the first-creation values stay. The timestamp is put into the
                ' SQL text in yyyyMMdd HH:mm:ss form.
                If txtdurum.Text.Trim = "Eski Kart" Then
                    Komut.CommandText = "UPDATE SIRKETLOG SET SIRLOGSONKULKOD= @KULKOD , SIRLOGSONTAR='" & Now.ToString("yyyyMMdd HH:mm:ss") & "'" &
                                        " WHERE SIRLOGMODUL='" & Moduller.Kasa & "' AND SIRLOGKONU=1 AND SIRLOGKYTTIPI=1 AND SIRLOGKYTKODU=@KASKOD "
                    Komut.Parameters.Clear()
                    Komut.Parameters.AddWithValue("@KULKOD", If(KulKod, ""))
                    Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
                    Komut.ExecuteNonQuery()
                Else
                    ' A new card gets a SIRKETLOG row with module, subject 1 and record type 1,
                    ' using the same user and timestamp for both the first and the last change.
                    Komut.CommandText = "INSERT INTO SIRKETLOG 
(SIRLOGMODUL,SIRLOGKONU,SIRLOGKYTTIPI,SIRLOGKYTKODU,SIRLOGILKKULKOD,SIRLOGILKTAR,SIRLOGSONKULKOD,SIRLOGSONTAR) 
VALUES('" & Moduller.Kasa & "',1,1,@KASKOD,@KULKOD,'" & Now.ToString("yyyyMMdd HH:mm:ss") & "',@KULKOD,'" & Now.ToString("yyyyMMdd HH:mm:ss") & "' ) "
                    Komut.Parameters.Clear()
                    Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
                    Komut.Parameters.AddWithValue("@KULKOD", If(KulKod, ""))
                    Komut.ExecuteNonQuery()

                    Komut.CommandText = " INSERT LOCKTABLE (LOCKMODUL,LOCKDEGER) VALUES('" & Moduller.Kasa & "',0)"
                    Komut.ExecuteNonQuery()
                End If

                ' The connection is closed only after the commit succeeds; failures are handled by
                ' the inner Catch below.
                Tran.Commit()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()

                bekle = False

                ' The form shows the level that was just stored, because the INSERT used KulSevNo
                ' for a new card.
                If txtdurum.Text.Trim = "Yeni Kart" Then
                    txtkassevno.Text = KulSevNo.ToString
                End If

                ' Switching the mode to existing makes a second save take the update path and skip
                ' the duplicate-code check.
                txtdurum.Text = "Eski Kart"

                Msg.Mesaj(Msg.Saved, False)
                ' Both buttons call this handler, so the clicked item's name decides whether the
                ' form is cleared for a new card after saving.
                If e.Item.Name = btnKaydetYeni.Name Then yeni_kasakarti()

                bekle = False

            Catch ex As Exception
                Try
                    ' Errors from Rollback itself are ignored so the original exception is the one
                    ' reported.
                    Tran.Rollback()
                Catch ex1 As Exception
                End Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Msg.Hata(ex)
                Exit Sub
            End Try
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a new card after the new-record permission check, asking first when bekle shows
    ''' unsaved data on screen.
    ''' </summary>
    Private Sub btnYeni_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            If Yetki.Kasa(Obredex.Yetki.Kasa.YeniKayıt, True) = True Then
            Else
                Exit Sub
            End If

            If bekle = True Then
                If Msg.Sor("Ekrandaki Bilgi Kayıt Edilmemiş." & vbNewLine & "Yinede Devam Etmek İstediğinizden Emin misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If

            yeni_kasakarti()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current card unless any KASAHAR movement refers to it. Declining either
    ''' confirmation returns without changes, and the Finally block closes Baglan on those paths.
    ''' </summary>
    Private Sub btnSil_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSil.ItemClick
        Try
            'Yetki Kontrolü
            If Yetki.Kasa(Obredex.Yetki.Kasa.Sil, True) = True Then
            Else
                Exit Sub
            End If

            Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim Komut As New SqlClient.SqlCommand
                Komut.Connection = Baglan
                ' A card is treated as used if it appears as either the cash box or the counter
                ' cash box of any movement.
                Komut.CommandText = "select KASHARKASKOD from KASAHAR WITH(NOLOCK) WHERE KASHARKASKOD=@KASKOD or KASHARKASKARSIKOD=@KASKOD"
                Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
                Dim Dr As SqlClient.SqlDataReader = Komut.ExecuteReader
                If Dr.Read = True Then
                    Dr.Close()
                    Msg.Mesaj("Hareket Görmüş Kasa Kartı İptal Edilemez...", True) : Exit Sub
                Else
                    Dr.Close()
                End If

                ' Two prompts must be answered: OK on the delete question goes on, and OK on the
                ' second question cancels the whole operation.
                If Msg.Sor(Msg.AskDelete, True) = Windows.Forms.DialogResult.OK Then
                    If Msg.Sor("İşlemi Kesmek İster Misiniz ...", True) = Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                    End If
                Else
                    Exit Sub
                End If

                Dim Tran As SqlClient.SqlTransaction = Baglan.BeginTransaction
                Komut.Transaction = Tran
                Try
                    ' @KASKOD was added for the movement check and is reused by both DELETE
                    ' statements without being added again.
                    Komut.CommandText = " DELETE FROM KASAKART WHERE KASKOD=@KASKOD"
                    Komut.ExecuteNonQuery()

                    Komut.CommandText = "DELETE FROM SIRKETLOG WHERE SIRLOGMODUL='" & Moduller.Kasa & "' AND SIRLOGKONU=1 AND SIRLOGKYTTIPI=1 AND SIRLOGKYTKODU=@KASKOD"
                    Komut.ExecuteNonQuery()

                    Tran.Commit()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Msg.Mesaj(Msg.Deleted, False)
                    ' After a delete the form is reset to an empty new card.
                    yeni_kasakarti()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch ex1 As Exception
                    End Try
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Msg.Hata(ex)
                    Exit Sub
                End Try
            Catch ex As Exception
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Msg.Hata(ex)
                Exit Sub
            Finally
                ' The refused and cancelled deletes leave the shared connection closed too.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End Try
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a card from the list form and loads the first selected row. If bekle is
    ''' set, the user must confirm before the unsaved screen data is replaced.
    ''' </summary>
    Private Sub btnListe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnListe.ItemClick
        Try
            'Yetki Kontrolü
            If Yetki.Kasa(Obredex.Yetki.Kasa.Liste, True) = True Then
            Else
                Exit Sub
            End If

            Dim List As New FrmListKasaKart(True)
            If List.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If bekle = True Then
                    If Msg.Sor(Msg.AskAdd, True) = Windows.Forms.DialogResult.OK Then
                    Else
                        Exit Sub
                    End If
                End If
                eski_kasakart(List.Result(0).KasKod.Trim)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Button 0 of the code editor opens the card list, like btnListe. Button 1 completes the code
    ''' from the database.
    ''' </summary>
    Private Sub txtkaskod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkaskod.ButtonClick
        Try
            If e.Button.Index = 0 Then
                'Yetki Kontrolü
                If Yetki.Kasa(Obredex.Yetki.Kasa.Liste, True) = True Then
                Else
                    Exit Sub
                End If

                Dim List As New FrmListKasaKart(True)
                If List.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If bekle = True Then
                        If Msg.Sor(Msg.AskAdd, True) = Windows.Forms.DialogResult.OK Then
                        Else
                            Exit Sub
                        End If
                    End If
                    eski_kasakart(List.Result(0).KasKod.Trim)
                End If
            ElseIf e.Button.Index = 1 Then
                If txtkaskod.Text.Trim <> "" Then
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim Komut As New SqlClient.SqlCommand
                    Komut.Connection = Baglan
                    ' A typed code is used as a LIKE pattern with * mapped to %. The largest
                    ' matching code replaces the text: "K*" becomes "K%", and with K001 to K005
                    ' stored the result is K005. An empty result leaves the text unchanged.
                    Komut.CommandText = "select ISNULL(max(KASKOD),'') AS KOD from KASAKART WITH(NOLOCK) WHERE KASKOD LIKE @KASKOD"
                    Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim.Replace("*", "%"))
                    Dim KasKod As String = Komut.ExecuteScalar.ToString
                    If KasKod <> "" Then txtkaskod.Text = KasKod
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Else
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim Komut As New SqlClient.SqlCommand
                    Komut.Connection = Baglan
                    ' With no code typed, the code of the newest card by its SIRKETLOG creation
                    ' time is filled in; if no log row exists, nothing changes.
                    Komut.CommandText = "SELECT TOP 1 SIRLOGKYTKODU FROM SIRKETLOG " &
                                        " WHERE SIRLOGMODUL='" & Moduller.Kasa & "' AND SIRLOGKONU=1 AND SIRLOGKYTTIPI=1 ORDER BY SIRLOGILKTAR DESC"
                    Dim Dr = Komut.ExecuteReader
                    If Dr.Read = True Then
                        Dim KasKod As String = Dr("SIRLOGKYTKODU").ToString
                        Dr.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        txtkaskod.Text = KasKod
                    Else
                        Dr.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' When a new card's code already exists, leaving the editor offers to load that card instead
    ''' of creating a duplicate. The save handler checks for duplicates again.
    ''' </summary>
    Private Sub txtkaskod_Leave(sender As Object, e As EventArgs) Handles txtkaskod.Leave
        Try
            Dim kasakodu As String = ""

            If txtdurum.Text = "Yeni Kart" And txtkaskod.Text.Trim <> "" Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                ' The command used here is not declared in this handler, so its parameters are
                ' cleared before the code is added.
                Komut.Connection = Baglan
                Komut.CommandText = "select KASKOD FROM KASAKART WITH(NOLOCK) WHERE KASKOD=@KASKOD"
                Komut.Parameters.Clear()
                Komut.Parameters.AddWithValue("@KASKOD", txtkaskod.Text.Trim)
                Dim Dr As SqlClient.SqlDataReader = Komut.ExecuteReader
                If Dr.Read = True Then
                    kasakodu = Dr("KASKOD").ToString.Trim
                    Dr.Close()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    If Msg.Sor("Kasa Kartı Bulundu Açmak İster Misiniz ...", False) = Windows.Forms.DialogResult.OK Then
                        eski_kasakart(kasakodu)
                    Else
                        Exit Sub
                    End If
                Else
                    Dr.Close()
                End If
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Record information is shown only for a saved card with a non-empty code; otherwise the click
    ''' does nothing.
    ''' </summary>
    Private Sub btnKayitBilgisi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKayitBilgisi.ItemClick
        Try
            If txtkaskod.Text.Trim <> "" And txtdurum.Text.Trim = "Eski Kart" Then
                Dim Rec As New ObredexForms.FrmKayitBilgi(Moduller.Kasa, 0, txtkaskod.Text.Trim)
                Rec.ShowDialog()
            Else
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYeniHareket_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniHareket.ItemClick
        Try
            If Yetki.Kasa(Obredex.Yetki.Kasa.HareketYeniKayıt, True) = True Then
            Else
                Exit Sub
            End If
            ' The chosen document type starts a new cash document that is filled with this card's
            ' code and shown without blocking this form.
            Dim TipList As New JalbeRex.FrmKasaFisTipList
            If TipList.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim fisTipno = TipList.Result(0).FisTipNo
                Dim fis As New FrmKasaFis
                fis.Yeni_kasa_fisi(fisTipno)
                fis.kasagetir_finans(txtkaskod.Text.Trim, "kaskod")
                fis.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYenile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYenile.ItemClick
        Try
            ' Reloads the movement list that btnDisaVer exports.
            HareketGetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            Dim Exp As New FrmExport(GridViewKasaHareket, "Kasa Hareket Listesi")
            Exp.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtkasmuhkodu_Leave(sender As Object, e As EventArgs) Handles txtkasmuhkodu.Leave
        Try
            ' The accounting code is passed through con.OzelKarakterToString and trimmed when
            ' focus leaves it, before the save handler looks it up in MUHHESAP.
            txtkasmuhkodu.Text = con.OzelKarakterToString(txtkasmuhkodu.Text).Trim
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYazdir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            ' Printing needs a saved card; in new-card mode the user is told to save first.
            If txtdurum.Text.Trim = "Yeni Kart" Then Msg.Mesaj("Lütfen Ekrandaki Bilgiyi Kayıt Ediniz ...", True) : Exit Sub

            If txtdurum.Text.Trim = "Eski Kart" Then
                Dim vlist As New FrmListDizaynTip(Design.Moduller.Kasa, txtkaskod.Text.Trim, "", "")
                vlist.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKasaDefteri_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKasaDefteri.ItemClick
        Try
            ' Opens the cash book for this card with the date set to now and the list loaded
            ' before the dialog is shown; an empty code does nothing.
            If txtkaskod.Text <> "" Then
                Dim KasaDefteri As New FrmKasaDefteri(txtkaskod.Text)
                KasaDefteri.KasaGetir(txtkaskod.Text)
                KasaDefteri.txtTarih.EditValue = Now
                KasaDefteri.Liste()
                KasaDefteri.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
