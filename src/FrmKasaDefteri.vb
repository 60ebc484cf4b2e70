' A cash-book form for one cash register on one date. The user picks the register code, either
' from a picker dialog or by typing it and pressing Enter, and picks a date. Listing then runs one
' query that returns three kinds of row: an opening "Nakli Yekun" row summing everything before
' the date, that day's movements, and a closing "Devreden" row summing everything up to the date.
' Running balances are then filled in client-side. Every database method shares one connection
' field: it closes that connection if it is open, reopens it, and closes it again when done.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Views
Imports ObredexForms
Public Class FrmKasaDefteri
    ''' <summary>
    ''' Shared by IslemTipGetir, Liste and KasaGetir, so none of them may keep it open across calls
    ''' to the others.
    ''' </summary>
    Dim Baglan As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    Dim Msg As New Messages(ObredexCommon.Islemler.ApplicationName)
    ''' <summary>
    ''' Used here only to turn the module enum into a bindable table.
    ''' </summary>
    Dim con As New ObredexCommon.Obredex.Convert
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Prefills only the code box; the name box stays empty until KasaGetir or the picker fills it.
    ''' </summary>
    Sub New(ByVal _kaskod As String)
        InitializeComponent()
        txtKasKod.Text = _kaskod
    End Sub
    Private Sub FrmKasaDefteri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Restores the grid's saved layout, keyed by the layout path, the current user code
            ' and this form's name.
            Dim rpr As New SaveRestore(ObredexCommon.Islemler.LayoutPath, ObredexCommon.Islemler.KulKod) : rpr.EventObject(GridViewKasaDefter, Me.Name)
            Dim g As New Grid(GridViewKasaDefter)
            g.ListeAyar(45, True)
            ' Fills the module selector from the Moduller enum, using its ID column as the value
            ' and its NAME column as the text.
            Me.secKaynakModul.DataSource = con.EnumToDatatable(GetType(ObredexCommon.Obredex.Enums.Moduller))
            Me.secKaynakModul.ValueMember = "ID"
            Me.secKaynakModul.DisplayMember = "NAME"
            IslemTipGetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the slip-type selector with approved types (KASFTONAY=1) of the KasaFis module, sorted
    ''' by number. Each type is shown as "number-code", and the number is the bound value.
    ''' </summary>
    Sub IslemTipGetir()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            Dim da As New SqlDataAdapter(Cmd)
            Cmd.CommandText = "select KASFTKOD,CAST(KASFTNO AS varchar) + '-'+ KASFTKOD AS KASFTKOD2,KASFTNO from KASFISTIP 
                                WHERE 1=1 AND KASFTMODUL='" & ObredexCommon.Obredex.Enums.Moduller.KasaFis & "' AND KASFTONAY=1 ORDER BY KASFTNO ASC"
            Dim dt As New System.Data.DataTable
            da.Fill(dt)
            Me.secFisTipi.DataSource = dt
            Me.secFisTipi.ValueMember = "KASFTNO"
            Me.secFisTipi.DisplayMember = "KASFTKOD2"
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the cash book for the code and date entered. The SQL returns ordered rows; the loop
    ''' below then adds BAKIYE and DOVBAKIYE running balances.
    ''' </summary>
    Sub Liste()
        Try
            txtKasKod.Focus()
            GridViewKasaDefter.ClearFindFilter()
            GridViewKasaDefter.ClearColumnsFilter()
            ' Closed first so Open cannot fail on an already-open shared connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            ' Both @ILKTAR and @SONTAR come from the same date picker, so the middle block covers
            ' that single date. KASDEF numbers the register's movements chronologically from 1.
            ' The opening row gets ID 0 and the closing row 9999999999, so ORDER BY ID puts them
            ' first and last. Movement dates are converted to text (style 104, dd.mm.yyyy) so the
            ' summary rows can carry labels in the same column. A year-1900 bound makes the
            ' BETWEEN compare each row with its own date, removing that bound.
            Cmd.CommandText = " 

DECLARE  @KASKOD VARCHAR(40),@ILKTAR DATETIME,@SONTAR DATETIME
SET @KASKOD=@KASKODPRM
SET @ILKTAR='" & CDate(txtTarih.EditValue).ToString("yyyyMMdd") & "'
SET @SONTAR='" & CDate(txtTarih.EditValue).ToString("yyyyMMdd") & "'; 
WITH KASDEF AS (select ROW_NUMBER() OVER(ORDER BY KASHARKASKOD,KASHARTAR,KASHARKAYONC,KASHARREFNO) ID,* from KASAHAR,KASAKART,KASAFIS WHERE KASHARKASKOD=KASAKART.KASKOD AND KASFISREFNO=KASHARREFNO AND KASHARKASKOD=@KASKOD) 

SELECT 0 ID,'Nakli Yekun' KASHARTAR,0 KASHARREFNO,0 KASHARTIPI,0 KASHARKAYNAK,0 KASHARKAYONC,@KASKOD  KASHARKASKOD,'' KASHARKASADI,'' KASHARKASKARSIKOD,'' KASHARKASKARSIADI,
0 KASHARSIRANO,'' KASHARISTIPKOD,'' KASHARISTIPKOD,'' KASHARCARKOD,'' KASHARCARUNVAN,'' KASHARMUHKOD,
'' KASHARMUHADI,'' KASHAREVRAKNO,'' KASHARACIKLAMA,'' KASHARACIKLAMA1,'' KASHARACIKLAMA2,'' KASHARACIKLAMA3,'' KASHAROZKOD,'' KASFISOZKOD1,'' KASFISOZKOD2,''KASFISOZKOD3,
'' KASFISACIKLAMA1,'' KASFISACIKLAMA2,'' KASFISACIKLAMA3,'' KASHARMASMER,
'' KASFISEVRAKNO1,'' KASFISEVRAKNO2,'' KASFISEVRAKNO3,'' KASHARDOVKOD,0 KASHARDOVKUR,
ISNULL((SELECT SUM(KASHARTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<@ILKTAR AND KASHARGCFLAG=1),0) BORC,
ISNULL((SELECT SUM(KASHARTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<@ILKTAR AND KASHARGCFLAG=2),0) ALACAK,
ISNULL((SELECT SUM(KASHARDOVTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<@ILKTAR AND KASHARGCFLAG=1),0) DOVBORC,
ISNULL((SELECT SUM(KASHARDOVTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<@ILKTAR AND KASHARGCFLAG=2),0) DOVALACAK,'' KASHARDOVTUR,'' KASOZKOD1,'' KASOZKOD2, '' KASOZKOD3,'' KASOZKOD4,'' KASOZKOD5 
UNION ALL
SELECT ID,CONVERT(varchar(10),KASHARTAR,104) KASHARTAR,KASHARREFNO,KASHARTIPI,KASHARKAYNAK,KASHARKAYONC,KASHARKASKOD,KASHARKASADI,KASHARKASKARSIKOD,KASHARKASKARSIADI,KASHARSIRANO,KASHARISTIPKOD,KASHARISTIPKOD,KASHARCARKOD,KASHARCARUNVAN,KASHARMUHKOD,
KASHARMUHADI,KASHAREVRAKNO,KASHARACIKLAMA,KASHARACIKLAMA1,KASHARACIKLAMA2,KASHARACIKLAMA3,KASHAROZKOD,KASFISOZKOD1,KASFISOZKOD2,KASFISOZKOD3,KASFISACIKLAMA1,KASFISACIKLAMA2,KASFISACIKLAMA3,KASHARMASMER,
KASFISEVRAKNO1,KASFISEVRAKNO2,KASFISEVRAKNO3,KASHARDOVKOD,KASHARDOVKUR,CASE WHEN KASHARGCFLAG=1 THEN KASHARTUTAR ELSE 0 END BORC,CASE WHEN KASHARGCFLAG=2 THEN KASHARTUTAR ELSE 0 END ALACAK,
CASE WHEN KASHARGCFLAG=1 THEN KASHARDOVTUTAR ELSE 0 END DOVBORC,CASE WHEN KASHARGCFLAG=2 THEN KASHARDOVTUTAR ELSE 0 END DOVALACAK,KASHARDOVTUR,
KASOZKOD1,KASOZKOD2,KASOZKOD3,KASOZKOD4,KASOZKOD5
FROM KASDEF WHERE KASHARTAR BETWEEN CASE WHEN YEAR(@ILKTAR)=1900 THEN KASHARTAR ELSE @ILKTAR END  AND CASE WHEN YEAR(@SONTAR)=1900 THEN KASHARTAR ELSE @SONTAR END
UNION ALL
SELECT 9999999999 ID,'Devreden' KASHARTAR,0 KASHARREFNO,0 KASHARTIPI,0 KASHARKAYNAK,0 KASHARKAYONC,@KASKOD  KASHARKASKOD,'' KASHARKASADI,'' KASHARKASKARSIKOD,'' KASHARKASKARSIADI,
0 KASHARSIRANO,'' KASHARISTIPKOD,'' KASHARISTIPKOD,'' KASHARCARKOD,'' KASHARCARUNVAN,'' KASHARMUHKOD,
'' KASHARMUHADI,'' KASHAREVRAKNO,'' KASHARACIKLAMA,'' KASHARACIKLAMA1,'' KASHARACIKLAMA2,'' KASHARACIKLAMA3,'' KASHAROZKOD,'' KASFISOZKOD1,'' KASFISOZKOD2,''KASFISOZKOD3,
'' KASFISACIKLAMA1,'' KASFISACIKLAMA2,'' KASFISACIKLAMA3,'' KASHARMASMER,
'' KASFISEVRAKNO1,'' KASFISEVRAKNO2,'' KASFISEVRAKNO3,'' KASHARDOVKOD,0 KASHARDOVKUR,
ISNULL((SELECT SUM(KASHARTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<=@SONTAR AND KASHARGCFLAG=1),0) BORC,
ISNULL((SELECT SUM(KASHARTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<=@SONTAR AND KASHARGCFLAG=2),0) ALACAK,
ISNULL((SELECT SUM(KASHARDOVTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<=@SONTAR AND KASHARGCFLAG=1),0) DOVBORC,
ISNULL((SELECT SUM(KASHARDOVTUTAR) FROM KASDEF WHERE KASDEF.KASHARTAR<=@SONTAR AND KASHARGCFLAG=2),0) DOVALACAK,'' KASHARDOVTUR,'' KASOZKOD1,'' KASOZKOD2, '' KASOZKOD3,'' KASOZKOD4,'' KASOZKOD5  

ORDER BY ID,KASHARKASKOD,KASHARTAR,KASHARKAYONC,KASHARREFNO"
            ' Only the register code goes in as a parameter; it is trimmed to match the blank
            ' check in btnListele_Click.
            Cmd.Parameters.AddWithValue("@KASKODPRM", txtKasKod.Text.Trim)
            Dim DT As New DataTable
            Dim DA As New SqlDataAdapter(Cmd)
            DA.Fill(DT)
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' Added after Fill because the query has no such columns; they are populated only by
            ' the loop below.
            DT.Columns.Add("BAKIYE", GetType(Decimal))
            DT.Columns.Add("DOVBAKIYE", GetType(Decimal))
            ' Any result from the union contains the two summary rows.
            If DT.Rows.Count = 0 Then Msg.Mesaj("Kayıt Bulunamadı ...", True) : Exit Sub
            ' Tarih and Bakiye are not read in the loop.
            Dim Tarih As String = "" : Dim Bakiye As Decimal = 0
            For i As Integer = 0 To DT.Rows.Count - 1
                Dim kartar As String = DT(i).Item("KASHARTAR")
                Dim borc As Decimal = DT(i).Item("BORC")
                Dim alacak As Decimal = DT(i).Item("ALACAK")
                Dim dovBorc As Decimal = DT(i).Item("DOVBORC")
                Dim dovalacak As Decimal = DT(i).Item("DOVALACAK")
                ' Summary rows take their balance from their own totals rather than the chain. The
                ' closing row therefore equals all debits minus credits up to the date,
                ' independent of the rows above it.
                If kartar = "Devreden" Or kartar = "Nakli Yekun" Then
                    DT(i).Item("BAKIYE") = borc - alacak
                    DT(i).Item("DOVBAKIYE") = dovBorc - dovalacak
                Else
                    ' Row 0 is always the opening summary row, because the union's first SELECT
                    ' has no FROM and yields exactly one row with ID 0. So i-1 is valid whenever
                    ' this branch runs.
                    Dim oncekiBakiye As Decimal = DT(i - 1).Item("BAKIYE")
                    Dim oncekiDovBakiye As Decimal = DT(i - 1).Item("DOVBAKIYE")
                    ' Example: opening BORC 500, ALACAK 200 gives BAKIYE 300. A following movement
                    ' with ALACAK 50 then gives 0-50+300 = 250.
                    DT(i).Item("BAKIYE") = (borc - alacak) + oncekiBakiye
                    DT(i).Item("DOVBAKIYE") = (dovBorc - dovalacak) + oncekiDovBakiye
                End If

            Next
            GridControl1.DataSource = DT
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnListele_Click(sender As Object, e As EventArgs) Handles btnListele.ItemClick
        Try
            ' The date is checked before the register code, and either failure moves focus to the
            ' code box.
            If txtTarih.EditValue Is Nothing Then
                Msg.Mesaj("Lütfen Tarih Giriniz ...", True)
                txtKasKod.Focus()
                Exit Sub
            End If
            If txtKasKod.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Kasa Seçiniz ...", True)
                txtKasKod.Focus()
                Exit Sub
            End If
            Liste()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtKasKod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKasKod.ButtonClick
        Try
            ' Only the first selected item is used; code and name are trimmed before display.
            Dim frm As New FrmListKasaKart(True)
            If frm.ShowDialog() = DialogResult.OK Then
                txtKasKod.Text = frm.Result.Item(0).KasKod.Trim
                txtKasAdı.Text = frm.Result.Item(0).KasAdi.Trim
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnTemizle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnTemizle.ItemClick
        Try
            Yeni()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Sub Yeni()
        Try
            txtTarih.EditValue = DateTime.Now
            txtKasKod.Text = ""
            txtKasAdı.Text = ""
            ' Assigning an empty string unbinds the grid's previous table.
            GridControl1.DataSource = ""
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            ' More than 2 means at least one visible row besides the two summary rows.
            If GridViewKasaDefter.RowCount > 2 Then
                Dim frm As New FrmExport(GridViewKasaDefter, "Kasa Defteri")
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYazdir_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYazdir.ItemClick
        Msg.Mesaj("Konusu Tanımlanmadı Tanımlanacak!!!", True)
    End Sub

    ''' <summary>
    ''' Uses the same threshold as export, so both buttons are disabled when only the summary rows
    ''' are shown or the grid is cleared.
    ''' </summary>
    Private Sub GridViewKasaDefter_RowCountChanged(sender As Object, e As EventArgs) Handles GridViewKasaDefter.RowCountChanged
        Try
            If GridViewKasaDefter.RowCount > 2 Then
                btnDisaVer.Enabled = True
                btnYazdir.Enabled = True
            Else
                btnDisaVer.Enabled = False
                btnYazdir.Enabled = False
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtKasKod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKasKod.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Resolves the typed code only on Enter; other keys leave the name box untouched.
                KasaGetir(txtKasKod.Text)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up an exact code match. On a hit, both boxes get the stored code and name. On a miss,
    ''' both boxes keep their current text with no message. A Nothing argument is sent as an empty
    ''' string.
    ''' </summary>
    Public Sub KasaGetir(kasakodu As String)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            Cmd.CommandText = "SELECT KASKOD,KASADI FROM KASAKART WHERE KASKOD=@KASKOD"
            Cmd.Parameters.AddWithValue("@KASKOD", If(kasakodu, ""))
            Dim dr As SqlDataReader = Cmd.ExecuteReader()
            If dr.Read Then
                txtKasKod.Text = dr.Item("KASKOD")
                txtKasAdı.Text = dr.Item("KASADI")
                ' The reader is closed on both branches before the shared connection is closed
                ' below.
                dr.Close()
            Else
                dr.Close()
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
