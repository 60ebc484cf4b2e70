' Lists KASAFIS rows in a master grid and, for the focused row, its KASAHAR lines in a detail
' grid. The constructor sets one of two modes. In dialog mode, a double-click or Enter on a row
' copies its fields into an IResult, adds it to Result and sets DialogResult to OK. Otherwise the
' same action opens FrmKasaFis on that row. Load prepares the grid layouts and lookups, then calls
' getir and KullaniciGetir. Toolbar actions that call Yetki.Kasa stop when it returns False.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Yetki
Imports ObredexForms
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Enums.Eta
Imports System.Linq
Imports ObredexCommon.Obredex.Views

Public Class FrmListKasaFis
    Dim Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
    ''' <summary>
    ''' Filled only in dialog mode, one IResult per accepted row; the caller reads it after the form
    ''' returns DialogResult.OK.
    ''' </summary>
    Public Result As New List(Of IResult)
    Dim FormDialog As Boolean = False
    ''' <summary>
    ''' Zero means no filter; any other value limits getir to rows whose KASFISTOPREFNO equals it,
    ''' and Load then hides Bar2.
    ''' </summary>
    Public Property TopRefNo As Integer
    Dim con As New Obredex.Convert
    Dim Yetki As New Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)
    Dim Kisit As New Kisit.Controls(Islemler.KulInfo.KULKISITKOD, Islemler.Command)
    ''' <summary>
    ''' A separate connection built from the shared command's connection string, so KullaniciGetir
    ''' can open and close it without changing Islemler.Command.Connection.
    ''' </summary>
    Dim Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)


    ''' <summary>
    ''' A flat copy of one KASAFIS row, filled by the double-click handler in dialog mode.
    ''' </summary>
    Public Class IResult
        Public Property FisRefNo As Integer
        Public Property FisMuhRefNo As Integer
        Public Property Tarih As Date
        Public Property FisTip As Integer
        Public Property KasaKod As String
        Public Property KasaAd As String
        Public Property EvrakNo1 As String
        Public Property EvrakNo2 As String
        Public Property EvrakNo3 As String
        Public Property BorcToplam As Decimal
        Public Property AlacakTop As Decimal
        Public Property DovBorcTop As Decimal
        Public Property DovAlacTop As Decimal

    End Class
#Region "ALT FONKSİYON VE İŞLEMLER"

    Sub New(_FormDialog As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        Me.FormDialog = _FormDialog
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Stores fTopRefNo before Load runs, so the first getir call already applies the filter.
    ''' </summary>
    Sub New(fTopRefNo As Integer, _FormDialog As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        Me.TopRefNo = fTopRefNo
        Me.FormDialog = _FormDialog
        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region


#Region "FORM İŞLEMLERİ"
    Private Sub frm_kasfis_liste_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Bar2 is hidden when the list is filtered or shown as a dialog, so its toolbar
            ' actions are not offered in those modes.
            If Me.TopRefNo <> 0 Then Bar2.Visible = False
            If FormDialog = True Then Bar2.Visible = False
            Dim Grid As New Obredex.Views.Grid(GridViewFisListesi)
            Grid.ListeAyar(45, True)
            Grid = New Obredex.Views.Grid(GridViewKalemListesi)
            Grid.ListeAyar(45, True)

            ' Both views register with the same form name key, so each user's column layout for
            ' the two grids is saved and restored under Islemler.KulKod.
            With New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
                .EventObject(GridViewFisListesi, Me.Name)
                .EventObject(GridViewKalemListesi, Me.Name)
            End With
            ' EnumToDatatable is bound through its ID and NAME columns, which act as stored value
            ' and shown text in these grid lookups.
            secmodul.DataSource = con.EnumToDatatable(GetType(Obredex.Enums.Moduller))
            secmodul.ValueMember = "ID"
            secmodul.DisplayMember = "NAME"
            secGCFLAGMuh.DataSource = con.EnumToDatatable(GetType(Obredex.Enums.Eta.GcflagMuh))
            secGCFLAGMuh.ValueMember = "ID"
            secGCFLAGMuh.DisplayMember = "NAME"
            getir()
            KullaniciGetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the secKullanici lookup with KULKOD to KULADI pairs from the master database's
    ''' TKULDETAY table. Codes shown in the grids then appear as user names. Baglan is closed before
    ''' opening, after filling and in the error path.
    ''' </summary>
    Public Sub KullaniciGetir()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim CMD As New SqlClient.SqlCommand
            CMD.Connection = Baglan
            CMD.CommandText = "SELECT KULADI,KULKOD FROM " & Islemler.MasterName & "..TKULDETAY WITH(NOLOCK)"
            Dim dp As New SqlClient.SqlDataAdapter(CMD)
            Dim DT As New DataTable
            dp.Fill(DT)
            secKullanici.DataSource = DT
            secKullanici.ValueMember = "KULKOD"
            secKullanici.DisplayMember = "KULADI"
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the master grid, newest KASFISTAR first, after the Listele permission check. The query
    ''' joins KASFISTIP for the type text and SIRKETLOG, limited to the KasaMnu module, for who
    ''' created and last changed each row.
    ''' </summary>
    Public Sub getir()
        Try
            If Not Yetki.Kasa(Obredex.Yetki.Kasa.Listele, True) Then Exit Sub

            Dim cari_ytk As String = ""
            ' The filter is built as text. With TopRefNo = 0 it reads
            ' "KASFISTOPREFNO=KASFISTOPREFNO", which matches any row whose value is not NULL. With
            ' TopRefNo = 57 it reads "KASFISTOPREFNO=57". In SQL Server, ISNULL(date,'') turns a
            ' missing log date into 1900-01-01, which CustomColumnDisplayText later shows as
            ' blank.
            Islemler.Command.CommandText = "Select 
                                                        ISNULL(T3.SIRLOGILKKULKOD,'') AS EKLEYEN,
                                                        ISNULL(T3.SIRLOGILKTAR,'') AS EKLEMETARIHI,
                                                        ISNULL(T3.SIRLOGSONKULKOD,'') AS GUNCELLEYEN,
                                                        ISNULL(T3.SIRLOGSONTAR,'') AS GUNCELLEMETARIHI,
                                                        T2.KASFTACIKLAMA,T2.KASFTNO,T2.KASFTKOD,T1.* From KASAFIS T1 WITH (NOLOCK)
                                                        LEFT JOIN KASFISTIP T2 ON(T2.KASFTNO=T1.KASFISTIPI)
                                                        LEFT JOIN SIRKETLOG T3 WITH(NOLOCK) ON(T1.KASFISREFNO=T3.SIRLOGKYTREFNO AND T3.SIRLOGMODUL='" & Obredex.Enums.Moduller.KasaMnu & "')
                                                        WHERE 1=1 " & cari_ytk & " AND KASFISTOPREFNO=" & If(Me.TopRefNo = 0, "KASFISTOPREFNO", Me.TopRefNo.ToString) & " Order by KASFISTAR Desc"
            DataFill.View(Islemler.Command, GridControl1)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' No Handles clause, so it runs only if attached elsewhere; it reloads the list and drops any
    ''' error silently.
    ''' </summary>
    Private Sub Txtfistar1_TextChanged(sender As Object, e As EventArgs)
        Try

            getir()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the detail grid each time the focused row changes, matching KASHARREFNO to the row's
    ''' KASFISREFNO and ordering lines by KASHARSIRANO. KASHARISTIPKOD2 joins number and code, so 3
    ''' and "ABC" give "3-ABC". A negative handle, meaning no data row is focused, empties the
    ''' detail grid.
    ''' </summary>
    Private Sub GridViewFisListesi_FocusedRowObjectChanged(ByVal sender As Object, ByVal e As FocusedRowObjectChangedEventArgs) Handles GridViewFisListesi.FocusedRowObjectChanged

        Try
            If GridViewFisListesi.FocusedRowHandle >= 0 Then
                Islemler.Command.CommandText = "SELECT cast(KASHARISTIPNO as varchar) + '-' + KASHARISTIPKOD as KASHARISTIPKOD2,
* FROM KASAHAR WITH(NOLOCK) 
WHERE KASHARREFNO='" & GridViewFisListesi.GetFocusedRowCellValue("KASFISREFNO").ToString.Trim & "' ORDER BY KASHARSIRANO ASC"
                DataFill.View(Islemler.Command, GridControl2)
            Else
                GridControl2.DataSource = ""
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            Dim Row As DataRow
            Dim KasaFisRefNo As Integer

            If GridViewFisListesi.FocusedRowHandle >= 0 Then
                Row = GridViewFisListesi.GetDataRow(GridViewFisListesi.FocusedRowHandle)
                ' The cell goes through ToString and is then converted to Integer by Visual
                ' Basic's implicit conversion.
                KasaFisRefNo = Row.Item("KASFISREFNO").ToString

                If Me.FormDialog = True Then
                    Dim TR As New IResult

                    ' Each cell is converted implicitly to its property type. A DBNull in any of
                    ' these columns throws, so Msg.Hata reports it and nothing is added to Result.
                    TR.FisRefNo = Row.Item("KASFISREFNO")
                    TR.FisMuhRefNo = Row.Item("KASFISMUHREFNO")
                    TR.Tarih = Row.Item("KASFISTAR")
                    TR.FisTip = Row.Item("KASFISTIPI")
                    TR.KasaKod = Row.Item("KASFISKASKOD")
                    TR.KasaAd = Row.Item("KASFISKASADI")
                    TR.EvrakNo1 = Row.Item("KASFISEVRAKNO1")
                    TR.EvrakNo2 = Row.Item("KASFISEVRAKNO2")
                    TR.EvrakNo3 = Row.Item("KASFISEVRAKNO3")
                    TR.BorcToplam = Row.Item("KASFISBORCTOP")
                    TR.AlacakTop = Row.Item("KASFISALACAKTOP")
                    TR.DovBorcTop = Row.Item("KASFISDOVBORCTOP")
                    TR.DovAlacTop = Row.Item("KASFISDOVALACAKTOP")
                    Result.Add(TR)
                    ' On a modal form this closes it, and the caller then reads Result.
                    Me.DialogResult = DialogResult.OK
                Else
                    ' Outside dialog mode the row opens in a separate, modeless FrmKasaFis, loaded
                    ' by its reference number.
                    Dim FRM As New FrmKasaFis()
                    FRM.eski_kasa_fisi(KasaFisRefNo)
                    FRM.Show()
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Enter follows the same path as a double-click, so in dialog mode it also returns the focused
    ''' row.
    ''' </summary>
    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Empty handler shared by both views; layout saving is handled by the SaveRestore setup in
    ''' Load.
    ''' </summary>
    Private Sub GridViewKalemListesi_ColumnPositionChanged(sender As Object, e As EventArgs) Handles GridViewKalemListesi.ColumnPositionChanged, GridViewFisListesi.ColumnPositionChanged
        Try

        Catch ex As Exception

        End Try
    End Sub
    Private Sub GridViewKalemListesi_ColumnWidthChanged(sender As Object, e As ColumnEventArgs) Handles GridViewKalemListesi.ColumnWidthChanged, GridViewFisListesi.ColumnWidthChanged
        Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The type picker must return OK. Its first Result entry supplies the FisTipNo for a new
    ''' FrmKasaFis, which opens modally.
    ''' </summary>
    Private Sub btnYeniKasaFisi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniKasaFisi.ItemClick
        Try
            If Not Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisiEkleme, True) Then Exit Sub

            Dim FRM As New FrmKasaFisTipList
            If FRM.ShowDialog = DialogResult.OK Then
                Dim FisTipNo As Integer = FRM.Result(0).FisTipNo
                Dim fis As New FrmKasaFis
                fis.Yeni_kasa_fisi(FisTipNo)
                fis.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' After the edit permission check this reuses the double-click path, which opens the focused
    ''' row or returns it in dialog mode.
    ''' </summary>
    Private Sub btnDuzenle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDuzenle.ItemClick
        Try
            If Not Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisiDuzeltme, True) Then Exit Sub

            GridControl1_DoubleClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnYenile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYenile.ItemClick
        Try
            getir()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFisListesiDisaVer.ItemClick
        Try
            Dim FRM As New FrmExport(GridViewFisListesi, "Kasa Fiş Listesi")
            FRM.ShowDialog()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' With no focused row, GetFocusedRowCellValue yields Nothing, so ToString throws and Msg.Hata
    ''' reports it before any design form opens.
    ''' </summary>
    Private Sub btnKasFisYazdir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKasFisYazdir.ItemClick
        Try
            If Not Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisiYazdir, True) Then Exit Sub

            Dim Frm As New FrmListDizaynTip(Obredex.Enums.Design.Moduller.KasaFisListe, GridViewFisListesi.GetFocusedRowCellValue("KASFISREFNO").ToString.Trim, "", "")
            Frm.ShowDialog()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            Dim FRM As New FrmExport(GridViewKalemListesi, "Kasa Fiş Kalem Listesi")
            FRM.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub GridViewFisListesi_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridViewFisListesi.CustomColumnDisplayText
        Try
            If e.Column.FieldName = "EKLEMETARIHI" Then
                ' Null values and dates in year 1900 show as blank; other dates keep their value
                ' as display text. The same rule applies to the two columns below.
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            ElseIf e.Column.FieldName = "GUNCELLEMETARIHI" Then
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))
            ElseIf e.Column.FieldName = "KASFISTAR" Then
                e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))

            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Starts a new record already tied to the focused row's KASFISKASKOD. It stops with no focused
    ''' row or an empty code.
    ''' </summary>
    Private Sub btnSeciliKasayaYeniFis_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeciliKasayaYeniFis.ItemClick
        Try
            If Not Yetki.Kasa(Obredex.Yetki.Kasa.KasaFisiEkleme, True) Then Exit Sub

            If GridViewFisListesi.FocusedRowHandle < 0 Then Exit Sub

            Dim KasaKod As String = GridViewFisListesi.GetFocusedRowCellValue("KASFISKASKOD").ToString
            If KasaKod = "" Then Exit Sub
            Dim FRM As New FrmKasaFisTipList
            If FRM.ShowDialog = DialogResult.OK Then
                Dim FisTipNo As Integer = FRM.Result(0).FisTipNo
                Dim fis As New FrmKasaFis
                ' Yeni_kasa_fisi runs before kasagetir_finans, so the chosen type is set up before
                ' the KASFISKASKOD value is applied. This form then opens modelessly, while
                ' btnYeniKasaFisi opens its form modally.
                fis.Yeni_kasa_fisi(FisTipNo)
                fis.kasagetir_finans(KasaKod, "kaskod")
                fis.Show()
            End If


        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank FrmKasaKarti modally; this handler makes no Yetki.Kasa call.
    ''' </summary>
    Private Sub btnYeniKasaKarti_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniKasaKarti.ItemClick
        Try
            Dim FRM As New FrmKasaKarti

            FRM.yeni_kasakarti()

            FRM.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
