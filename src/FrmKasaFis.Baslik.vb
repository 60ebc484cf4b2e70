' Header-side logic of FrmKasaFis. The Load handler fills the secislemtip lookup from the master
' database's ISLEMTIP rows where ISLEMKONU=1, sets header label captions through BaslikGetir, and
' registers layout save/restore and list settings for the three grids. The picker and key handlers
' open list dialogs and copy the first selected row's code into the matching box, or pass a
' KASAKART code to kasagetir_finans tagged "kaskod" or "kaskod2". The shared Baglan connection is
' opened and closed inside each querying handler rather than kept open. Every method sends
' exceptions to Msg.Hata.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPivotGrid
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Convert
Imports ObredexCommon.Obredex.Data
Imports ObredexForms

Partial Public Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Property bekle As Boolean = False
    Public Property Kolonbekle As Boolean = False
    Dim dtislemler As New DataTable
    Dim dttoplam As New DataTable
    ''' <summary>
    ''' Built once from Command's connection string when the form is created, so it is a separate
    ''' connection object from Command's own.
    ''' </summary>
    Dim Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Dim Msg As New Editors.Messages(ApplicationName)
    Dim Export As New Editors.Exports
    ''' <summary>
    ''' These three values are copied when the form is constructed; later changes to the
    ''' ObredexCommon values are not seen by this form.
    ''' </summary>
    Dim KulKod As String = ObredexCommon.KulKod
    Dim KulSevNo As Integer = ObredexCommon.KulSevNo
    Dim MasterName As String = ObredexCommon.MasterName
    Dim Cevir As New Convert
    Dim Control As New Data.Eta.Controls(Command)
    Dim TipGenel As New Data.Eta.Models.MdlFisTip.KasaGenel
    Dim Yetki As New Yetki.Controls(KulInfo.KULYETKIKOD, Command)
    Dim General As New Data.Eta.Genel(Command)
    Public Sub New()
        InitializeComponent()
        ' dttoplam gets a String DOVKOD column and Decimal BORC and ALACAK columns here; no rows
        ' are added in the constructor.
        dttoplam.Columns.Add("DOVKOD", GetType(String))
        dttoplam.Columns.Add("BORC", GetType(Decimal))
        dttoplam.Columns.Add("ALACAK", GetType(Decimal))
    End Sub
    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Public Sub BaslikGetir()
        Try
            ' Titles is asked twice for the Kasa module. The Fis result fills labels 9, 10 and 11
            ' in order. The FisAlan result fills them in reverse, so Saha1 goes to LabelControl14
            ' and Saha3 to LabelControl12.
            Dim Title As New Data.Eta.Titles(Command, ObredexCommon.Obredex.Enums.Moduller.Kasa)
            Dim Result As New Data.Eta.Titles.IResult
            Result = Title.Islem(Data.Eta.Titles.Type.Fis)
            LabelControl9.Text = Result.Saha1
            LabelControl10.Text = Result.Saha2
            LabelControl11.Text = Result.Saha3
            Result = Title.Islem(Data.Eta.Titles.Type.FisAlan)
            LabelControl14.Text = Result.Saha1
            LabelControl13.Text = Result.Saha2
            LabelControl12.Text = Result.Saha3
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub frm_kasfis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' SqlConnection.Open throws if the connection is already open, so any open state is
            ' closed first.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()
            Dim cmd1 As New SqlCommand

            cmd1.Connection = Baglan
            ' The display text joins number and code, so ISLEMNO 3 with ISLEMKOD "X" shows as
            ' "3-X". ISLEMKOD2 keeps the bare code. The database name is concatenated into the
            ' SQL, not passed as a parameter.
            cmd1.CommandText = "SELECT DISTINCT ISLEMNO,cast(ISLEMNO as varchar) +'-' + ISLEMKOD as ISLEMKOD,
ISLEMKOD as ISLEMKOD2  FROM " & ObredexCommon.MasterName & "..ISLEMTIP WHERE ISLEMKONU=1 ORDER BY ISLEMNO ASC"
            Dim da As New System.Data.SqlClient.SqlDataAdapter(cmd1)
            ' Fill appends to dtislemler, which is a form field, and the table is bound to
            ' secislemtip right after.
            da.Fill(dtislemler)
            secislemtip.DataSource = dtislemler
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If

            secislemtip.DisplayMember = "ISLEMKOD"
            secislemtip.ValueMember = "ISLEMNO"
            BaslikGetir()
            Dim Ayar As New Editors.SaveRestore(LayoutPath, ObredexCommon.KulKod)
            ' All three grids register under the same key, the form name plus TipFis.KASFTKOD, so
            ' saved layouts are kept apart per KASFTKOD value.
            Ayar.EventObject(GridViewKasaFisHar, Me.Name + TipFis.KASFTKOD)
            Ayar.EventObject(GridViewKasaToplamlar, Me.Name + TipFis.KASFTKOD)
            Ayar.EventObject(GridViewAltToplam, Me.Name + TipFis.KASFTKOD)
            ' The line grid gets VeriListeAyar plus EditSettings. The two totals grids get
            ' ListeAyar with False as the second argument.
            Dim Helper1 As New Views.Grid(GridViewKasaFisHar)
            Helper1.VeriListeAyar(50)
            Helper1.EditSettings()
            Dim Helper2 As New Views.Grid(GridViewKasaToplamlar)
            Helper2.ListeAyar(50, False)
            Dim Helper3 As New Views.Grid(GridViewAltToplam)
            Helper3.ListeAyar(50, False)

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtfisozkod1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfisozkod1.ButtonClick
        Try
            ' The three özkod boxes differ only in the number passed to FrmListOzkod (6, 7, 8) and
            ' the box they fill. Only the first selected result is used.
            Dim _Form As New FrmListOzkod(6, Obredex.Enums.Moduller.Kasa)
            If _Form.ShowDialog() = DialogResult.OK Then
                txtkasfisozkod1.Text = _Form.Result(0).OzKod.ToString

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisozkod2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfisozkod2.ButtonClick
        Try
            Dim _Form As New FrmListOzkod(7, Obredex.Enums.Moduller.Kasa)
            If _Form.ShowDialog() = DialogResult.OK Then
                txtkasfisozkod2.Text = _Form.Result(0).OzKod.ToString

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisozkod3_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfisozkod3.ButtonClick
        Try
            Dim _Form As New FrmListOzkod(8, Obredex.Enums.Moduller.Kasa)
            If _Form.ShowDialog() = DialogResult.OK Then
                txtkasfisozkod3.Text = _Form.Result(0).OzKod.ToString

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfiskod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKasFisKarKod.KeyDown, txtkasfiskod.KeyDown
        Try

            Dim strAlan As String = ""
            Dim strKod As String
            ' The sender's name decides the target. txtkasfiskod maps to "kaskod", and anything
            ' else wired here (txtKasFisKarKod) maps to "kaskod2". This runs on every key press,
            ' before the Enter check.
            If CType(sender, ButtonEdit).Name = txtkasfiskod.Name Then
                strAlan = "kaskod"
                strKod = txtkasfiskod.Text.Trim
            Else
                strAlan = "kaskod2"
                strKod = txtKasFisKarKod.Text.Trim
            End If
            If e.KeyCode = Keys.Enter Then
                Dim txtKod As ButtonEdit = TryCast(sender, ButtonEdit)
                ' Blank or whitespace-only input is normalised to empty and no lookup is made.
                If txtKod.Text.Trim = "" Then
                    txtKod.Text = ""
                    Exit Sub
                End If
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
                Baglan.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = Baglan
                ' The match is a contains search over KASKOD, a space and KASADI. A '*' typed by
                ' the user becomes the SQL wildcard '%', so "AB*12" searches LIKE '%AB%12%'.
                cmd.CommandText = "select count(*) as say from " & ObredexCommon.SirketName & "..KASAKART 
WITH(NOLOCK) WHERE (KASKOD + ' ' + KASADI ) LIKE '%'+ @kod +'%'"
                cmd.Parameters.AddWithValue("@kod", Replace(strKod, "*", "%"))

                Dim sayi As Integer = CInt(cmd.ExecuteScalar)
                ' Zero or several matches open the FrmListKasaKart picker with the typed text
                ' prefilled. The connection is closed first, so it is not held during the modal
                ' dialog.
                If sayi = 0 Or sayi > 1 Then
                    If Baglan.State = ConnectionState.Open Then
                        Baglan.Close()
                    End If
                    Dim _form As New FrmListKasaKart(True)
                    _form.txtarama.Text = txtKod.Text
                    If _form.ShowDialog = DialogResult.OK Then
                        kasagetir_finans(_form.Result(0).KasKod, strAlan)
                    End If
                ElseIf sayi = 1 Then
                    ' The same command object and @kod parameter are reused. With exactly one
                    ' match, TOP 1 returns that row's KASKOD.
                    cmd.CommandText = "select top 1 KASKOD from " & ObredexCommon.SirketName & "..KASAKART WITH(NOLOCK) 
WHERE (KASKOD + ' ' + KASADI ) LIKE '%'+ @kod +'%'"
                    Dim _kod As String = cmd.ExecuteScalar.ToString.Trim
                    ' kasagetir_finans runs while Baglan is still open here. The connection is
                    ' closed only after it returns.
                    kasagetir_finans(_kod, strAlan)
                    If Baglan.State = ConnectionState.Open Then
                        Baglan.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Both the code and name boxes of the second field open the same picker and always target
    ''' "kaskod2".
    ''' </summary>
    Private Sub txtfiskarkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKasFisKarKod.ButtonClick, txtKasFisKarAd.ButtonClick
        Try
            Dim _Form As New FrmListKasaKart(True)
            If _Form.ShowDialog = DialogResult.OK Then
                kasagetir_finans(_Form.Result(0).KasKod, "kaskod2")
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' This is the counterpart for the first field: code or name box button, target "kaskod".
    ''' </summary>
    Private Sub txtfiskod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfiskod.ButtonClick, txtkasfisad.ButtonClick
        Try
            Dim _Form As New FrmListKasaKart(True)
            If _Form.ShowDialog = DialogResult.OK Then
                kasagetir_finans(_Form.Result(0).KasKod, "kaskod")
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisdovtar_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        Try

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisdovkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfisdovkod.ButtonClick
        Try
            ' Button index 0 opens the currency-code picker and index 1 passes the editor to
            ' Degistir. Any other index does nothing.
            If e.Button.Index = 0 Then
                Dim _Form As New FrmListDovizKod
                If _Form.ShowDialog = DialogResult.OK Then
                    txtkasfisdovkod.Text = _Form.Result(0).DovKod.ToString

                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)


            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisdovtur_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfisdovtur.ButtonClick
        Try
            ' This is the same button split as the currency-code box: 0 opens the FrmListDovizTur
            ' picker and 1 calls Degistir.
            If e.Button.Index = 0 Then
                Dim _Form As New FrmListDovizTur
                If _Form.ShowDialog = DialogResult.OK Then
                    txtkasfisdovtur.Text = _Form.Result(0).DovTurKod.ToString

                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)


            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisdovkur_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        Try
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfisisyeri_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfisisyeri.ButtonClick
        Try

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfismasmer_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfismasmer.ButtonClick
        Try
            ' Only the first selected FrmListMasMer row's MasMerKod is copied into the box.
            Dim _form As New FrmListMasMer
            If _form.ShowDialog() = DialogResult.OK Then
                txtkasfismasmer.Text = _form.Result(0).MasMerKod.ToString
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtfishaztar_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtkasfishaztar.ButtonClick, _
        txtkasfisonaytar.ButtonClick, _
        txtkasfiskontroltar.ButtonClick
        Try

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
