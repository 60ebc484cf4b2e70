' Lists cash cards (KASAKART) with audit info from SIRKETLOG and filters them as the user types.
' It either returns the chosen row to a caller or opens that card for editing. The constructor
' flag picks between picker mode and browse mode. Load hides the toolbar in picker mode, then
' fills the grid and applies captions. liste is the single loader that every refresh path calls,
' and it reuses one shared connection. Keyboard handlers pass focus between the search box and the
' grid, and Enter or double-click both end in the same selection handler.
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Yetki
Imports ObredexCommon.Obredex.Kisit
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.Eta
Imports System.Data.SqlClient
Imports ObredexCommon

Public Class FrmListKasaKart

    ''' <summary>
    ''' Holds one picked card. Every string is trimmed from the grid cell. A caller reads these from
    ''' Result after the dialog returns OK.
    ''' </summary>
    Public Class IResult
        Public Property KasKod As String = ""
        Public Property KasAdi As String = ""
        Public Property KasYetkili As String = ""
        Public Property KasDovKod As String = ""
        Public Property KasOzKod1 As String = ""
        Public Property KasOzKod2 As String = ""
        Public Property KasOzKod3 As String = ""
        Public Property KasOzKod4 As String = ""
        Public Property KasOzKod5 As String = ""
        Public Property KasBakiye As Decimal = 0D
    End Class
    ''' <summary>
    ''' Grows by one entry each time a row is accepted in picker mode. It is never cleared, so
    ''' repeated selections accumulate.
    ''' </summary>
    Public Result As New List(Of IResult)

    Dim Msg As New Messages

    ''' <summary>
    ''' Shared by every liste call. It is opened and closed inside each call rather than kept open.
    ''' </summary>
    Dim Baglan As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)

    ''' <summary>
    ''' True makes the form a picker: the toolbar is hidden, and a selection fills Result and closes
    ''' the form with OK instead of opening the card editor.
    ''' </summary>
    Dim FormDialog As Boolean = False

    Dim Yetki As New ObredexCommon.Obredex.Yetki.Controls(ObredexCommon.Islemler.KulInfo.KULYETKIKOD, ObredexCommon.Islemler.Command)

    Dim Kisit As New ObredexCommon.Obredex.Kisit.Controls(ObredexCommon.Islemler.KulInfo.KULKISITKOD, ObredexCommon.Islemler.Command)

    Public Sub New(_FormDialog As Boolean)
        InitializeComponent()
        FormDialog = _FormDialog
    End Sub

    ''' <summary>
    ''' Replaces the five special-code and five description column captions with the labels
    ''' configured for the cash card module. Saha1 through Saha5 map to columns 1 through 5. Any
    ''' error is swallowed, so the designer captions stay as they are.
    ''' </summary>
    Public Sub BaslikGetir()
        Try

            Dim Titles As New Titles(ObredexCommon.Islemler.Command, Moduller.KasaKartlar)

            Dim ResultT As Titles.IResult = New Titles.IResult


            ResultT = Titles.Islem(Titles.Type.OzelKod)

            colOzkod1.Caption = ResultT.Saha1
            colOzkod2.Caption = ResultT.Saha2
            ColOzkod3.Caption = ResultT.Saha3
            colOzkod4.Caption = ResultT.Saha4
            colOzkod5.Caption = ResultT.Saha5

            ResultT = Titles.Islem(Titles.Type.Aciklama)

            colAcik1.Caption = ResultT.Saha1
            colAcik2.Caption = ResultT.Saha2
            colAcik3.Caption = ResultT.Saha3
            colAcik4.Caption = ResultT.Saha4
            colAcik5.Caption = ResultT.Saha5

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_kart_liste_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' In picker mode the toolbar is hidden, so selection is done only by double-click or
            ' Enter.
            If FormDialog = True Then
                Bar1.Visible = False
            Else
                Bar1.Visible = True
            End If


            txtarama.Properties.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Redo
            ' The grid is loaded before ListeAyar runs, so the view settings apply to columns that
            ' already exist.
            liste()

            Dim Grid As New Obredex.Views.Grid(GridViewKasaKartListesi)
            Grid.ListeAyar(45, True)

            KullaniciGetir()
            BaslikGetir()
        Catch ex As Exception

        End Try
    End Sub

    Sub KullaniciGetir()
        Try
            ' Binds the user lookup, storing KULKOD and showing KULADI.
            secKullanici.DataSource = Islemler.DtKullanicilar
            secKullanici.ValueMember = "KULKOD"
            secKullanici.DisplayMember = "KULADI"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, such as when the grid is empty or a
            ' group row has focus. In that case nothing happens.
            If GridViewKasaKartListesi.FocusedRowHandle >= 0 Then

                Dim Kod = GridViewKasaKartListesi.GetFocusedRowCellValue("KASKOD").ToString.Trim

                Dim Adi = GridViewKasaKartListesi.GetFocusedRowCellValue("KASADI").ToString.Trim

                Dim DovKod = GridViewKasaKartListesi.GetFocusedRowCellValue("KASDOVKOD").ToString.Trim

                Dim Yetkili = GridViewKasaKartListesi.GetFocusedRowCellValue("KASYETKILI").ToString.Trim

                Dim OzKod1 = GridViewKasaKartListesi.GetFocusedRowCellValue("KASOZKOD1").ToString.Trim

                Dim OzKod2 = GridViewKasaKartListesi.GetFocusedRowCellValue("KASOZKOD2").ToString.Trim

                Dim OzKod3 = GridViewKasaKartListesi.GetFocusedRowCellValue("KASOZKOD3").ToString.Trim

                Dim OzKod4 = GridViewKasaKartListesi.GetFocusedRowCellValue("KASOZKOD4").ToString.Trim

                Dim OzKod5 = GridViewKasaKartListesi.GetFocusedRowCellValue("KASOZKOD5").ToString.Trim

                ' The balance goes through ToString and CDec. If any cell read or conversion here
                ' throws, the catch reports it through Msg.Hata before Result is touched.
                Dim Bakiye As Decimal = CDec(GridViewKasaKartListesi.GetFocusedRowCellValue("KASBAKIYE").ToString.Trim)

                If FormDialog = True Then

                    Result.Add(New IResult With {
                           .KasKod = Kod,
                           .KasAdi = Adi,
                           .KasBakiye = Bakiye,
                           .KasDovKod = DovKod,
                           .KasOzKod1 = OzKod1,
                           .KasOzKod2 = OzKod2,
                           .KasOzKod3 = OzKod3,
                           .KasOzKod4 = OzKod4,
                           .KasOzKod5 = OzKod5,
                           .KasYetkili = Yetkili
                           })
                    ' Setting DialogResult on a form shown with ShowDialog closes it. The caller
                    ' then finds the new entry at the end of Result.
                    DialogResult = DialogResult.OK
                Else

                    ' Browse mode opens the existing card modally by its code and disposes the
                    ' editor once it closes.
                    Dim Form As New FrmKasaKarti
                    Form.eski_kasakart(Kod)
                    Form.ShowDialog()
                    Form.Dispose()
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub liste()
        Try

            Dim Where As String = ""

            ' If the user lacks list permission, the method returns before querying and the grid
            ' keeps whatever it showed before.
            If Yetki.Kasa(Obredex.Yetki.Kasa.Listeleme, True) = False Then
                Exit Sub
            End If

            ' Closes any connection left open by an earlier failed call, because Open on an
            ' already open connection throws.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()

            End If

            Baglan.Open()

            Dim cmd As New SqlCommand

            ' ISNULL keeps cards that have no log row, since it is a LEFT JOIN. WHERE 1=1 lets the
            ' Where text and the search condition both begin with AND. The search matches code,
            ' name and authorised person joined by spaces, so one term can hit any of the three.
            cmd.CommandText =
                "Select 
            ISNULL(T2.SIRLOGILKKULKOD,'') AS EKLEYEN,
            ISNULL(T2.SIRLOGILKTAR,'') AS EKLEMETARIHI,
            ISNULL(T2.SIRLOGSONKULKOD,'') AS GUNCELLEYEN,
            ISNULL(T2.SIRLOGSONTAR,'') AS GUNCELLEMETARIHI,
            T1.* FROM KASAKART T1 WITH(NOLOCK) 
            LEFT JOIN SIRKETLOG T2 WITH(NOLOCK) ON(T1.KASKOD=T2.SIRLOGKYTKODU AND T2.SIRLOGMODUL='" & Moduller.KasaKartlar & "')
            WHERE 1=1 " & Where & " AND 
            (KASKOD + ' ' + KASADI  + ' ' + KASYETKILI) LIKE '%' + @Arama + '%'"
            ' A star acts as a wildcard. For example, "ab*12" becomes the parameter ab%12 and the
            ' pattern %ab%12%, which matches "ab 7 12". Empty text gives %%, which matches all
            ' rows whose joined text is not null.
            cmd.Parameters.AddWithValue("@Arama", txtarama.Text.Trim.Replace("*", "%"))
            cmd.Connection = Baglan

            Dim da As New SqlDataAdapter(cmd)
            Dim tablo As New DataTable
            da.Fill(tablo)
            ' Closed right after Fill so the shared connection is free for the next refresh.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()


            GridControl1.DataSource = tablo
            ' Turning off auto width lets the column widths follow their content or saved layout
            ' instead of being squeezed to fit the grid.
            GridViewKasaKartListesi.OptionsView.ColumnAutoWidth = False
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtarama_EditValueChanged(sender As Object, e As EventArgs) Handles txtarama.EditValueChanged
        Try
            ' Reloads on every edit, so filtering is live while typing.
            liste()

            If txtarama.Text.Trim = "" Then

                txtarama.Properties.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Redo
            Else
                txtarama.Properties.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Right
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtarama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtarama.ButtonClick
        Try

            ' Clearing the text raises the change handlers, which reload the full list and reset
            ' the button icon.
            txtarama.Text = ""

        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            Dim Form As New FrmKasaKarti
            ' The new-card form opens modeless, so this list stays usable while it is open.
            Form.yeni_kasakarti()
            Form.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem7_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        Try
            liste()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Try
            ' The toolbar select button reuses the double-click logic, so picker and browse modes
            ' behave the same from either path.
            GridControl1_DoubleClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            ' Exports the view as shown, with its current filter and columns, under a fixed title.
            Dim Form As New ObredexForms.FrmExport(GridViewKasaKartListesi, "Kasa Kartı Listesi")
            Form.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try

            ' Up on the first row wraps to the last row. Down or PageDown on the last row wraps
            ' back to the first.
            If e.KeyCode = Keys.Up Then

                If GridViewKasaKartListesi.FocusedRowHandle = 0 Then
                    GridViewKasaKartListesi.FocusedRowHandle = GridViewKasaKartListesi.DataRowCount - 1
                End If
            ElseIf e.KeyCode = Keys.PageUp Then

                ' PageUp on the first row sends focus back to the search box.
                If GridViewKasaKartListesi.FocusedRowHandle = 0 Then
                    txtarama.Focus()
                End If
            ElseIf (e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageDown) And GridViewKasaKartListesi.FocusedRowHandle = GridViewKasaKartListesi.DataRowCount - 1 Then
                GridViewKasaKartListesi.FocusedRowHandle = 0
            ElseIf e.KeyCode = Keys.Enter Then
                GridControl1_DoubleClick(sender, e)
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.KeyCode <> Keys.Down And
            e.KeyCode <> Keys.PageDown And
            e.KeyCode <> Keys.Up And
            e.KeyCode <> Keys.PageUp And
            e.KeyCode <> Keys.Enter Then
                txtarama.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtarama_TextChanged(sender As Object, e As EventArgs) Handles txtarama.TextChanged

        Try

            If txtarama.Text.Trim = "" Then
                txtarama.Properties.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Redo
            Else
                txtarama.Properties.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Undo
            End If

            liste()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtarama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtarama.KeyDown
        Try
            ' PageDown and Down move focus from the search box into the grid.
            If e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Down Then
                GridViewKasaKartListesi.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridViewKasaKartListesi_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridViewKasaKartListesi.CustomColumnDisplayText
        Try

            ' When a card has no log row, ISNULL with an empty string yields the 1900-01-01 base
            ' date for a datetime column. A year of 1900 is therefore shown as blank instead of
            ' that placeholder date.
            If e.Column.FieldName = "EKLEMETARIHI" Then

                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "",
                                   If(CDate(e.Value).Year = 1900, "", e.Value)
                                  )
            ElseIf e.Column.FieldName = "GUNCELLEMETARIHI" Then

                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "",
                                   If(CDate(e.Value).Year = 1900, "", e.Value)
                                  )
            End If

        Catch ex As Exception
        End Try
    End Sub
End Class
