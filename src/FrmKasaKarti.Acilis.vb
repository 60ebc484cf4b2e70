' Fills the form's captions, option lists and fields, either on load or when a blank record is
' started. BaslikGetir and the Load handler both ask one Titles object for two result sets, Ozel
' and Acilan, and copy Saha1 to Saha5 into the matching five labels. Load also builds three fixed
' ID/NAME option tables and restores saved layouts. yeni_kasakarti clears every input and gives
' the pivot grid an empty table. Load and yeni_kasakarti share the Baglan connection and the bekle
' flag, and both read or write txtdurum ("Eski Kart" or "Yeni Kart") to tell a new record from an
' existing one.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports ObredexCommon

Partial Public Class FrmKasaKarti
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Uses the shared Islemler.Command, not Baglan. Any exception is swallowed without a message,
    ''' so on failure the labels keep their previous text.
    ''' </summary>
    Public Sub BaslikGetir()
        Try
            Dim bslk As New Obredex.Data.Eta.Titles(Islemler.Command, Obredex.Enums.Moduller.Kasa)
            Dim bResult As New Obredex.Data.Eta.Titles.IResult

            bResult = bslk.Islem(Obredex.Data.Eta.Titles.Type.Ozel)
            lblozkod1.Text = bResult.Saha1
            lblozkod2.Text = bResult.Saha2
            lblozkod3.Text = bResult.Saha3
            lblozkod4.Text = bResult.Saha4
            lblozkod5.Text = bResult.Saha5

            ' The same Titles instance is reused. Each Islem call replaces bResult, so the Ozel
            ' labels must be filled before this call.
            bResult = bslk.Islem(Obredex.Data.Eta.Titles.Type.Acilan)
            lblacik1.Text = bResult.Saha1
            lblacik2.Text = bResult.Saha2
            lblacik3.Text = bResult.Saha3
            lblacik4.Text = bResult.Saha4
            lblacik5.Text = bResult.Saha5
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all five code editors. The sender's Tag, passed through CInt, tells the
    ''' list form which code slot to show. On OK, the first result's OzKod goes back into the editor
    ''' that was clicked. Conversion errors and an empty Result are reported through Msg.Hata.
    ''' </summary>
    Private Sub txtkasozkod1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtkasozkod1.ButtonClick, txtkasozkod2.ButtonClick, txtkasozkod3.ButtonClick, txtkasozkod4.ButtonClick, txtkasozkod5.ButtonClick
        Try
            Dim frm As New ObredexForms.FrmListOzkod(CInt(TryCast(sender, DevExpress.XtraEditors.ButtonEdit).Tag), Obredex.Enums.Moduller.Kasa)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                TryCast(sender, DevExpress.XtraEditors.ButtonEdit).Text = frm.Result(0).OzKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub frm_kasa_kart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            txtdurum.Properties.ReadOnly = True
            '-------SEÇ GENEL GRUBU YÜKLE
            'GC FLAG GRID GRUBU
            Dim sef As New DataTable()
            ' Each lookup gets its own table with an integer ID and a display NAME. The three
            ' tables are built separately, not shared.
            sef.Columns.Add("ID", GetType(Integer))
            sef.Columns.Add("NAME", GetType(String))
            sef.Rows.Add(0, "0-İzin Verme")
            sef.Rows.Add(1, "1-İzin Ver")
            sef.Rows.Add(2, "2-Uyar")
            txtkascalflag.Properties.DataSource = sef
            ' Defaults are set only when txtdurum is not "Eski Kart", so values already loaded for
            ' an existing card are not overwritten.
            If txtdurum.Text <> "Eski Kart" Then txtkascalflag.EditValue = 1
            'TERS BAK GRID GRUBU
            Dim stg As New DataTable()
            stg.Columns.Add("ID", GetType(Integer))
            stg.Columns.Add("NAME", GetType(String))
            stg.Rows.Add(0, "0-İzin Verme")
            stg.Rows.Add(1, "1-İzin Ver")
            stg.Rows.Add(2, "2-Uyar")
            txtkastersbak.Properties.DataSource = stg
            If txtdurum.Text <> "Eski Kart" Then txtkastersbak.EditValue = 1
            'TARİH KONTROL GRID GRUBU
            Dim tgr As New DataTable()
            tgr.Columns.Add("ID", GetType(Integer))
            tgr.Columns.Add("NAME", GetType(String))
            tgr.Rows.Add(0, "0-Kontrol Yok")
            tgr.Rows.Add(1, "1-Günlük")
            tgr.Rows.Add(2, "2-Haftalık")
            tgr.Rows.Add(3, "3-Aylık")
            tgr.Rows.Add(4, "4-Yıllık")
            txtkastarkontrol.Properties.DataSource = tgr
            If txtdurum.Text <> "Eski Kart" Then txtkastarkontrol.EditValue = 0
            bekle = False

            ' Has its own Try, so a layout restore failure is reported but the rest of the load
            ' still runs.
            Try
                Dim rest As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
                rest.EventObject(GridViewKasaBakiye, Me.Name)
                rest.EventObject(GridViewKasaHareket, Me.Name)
                rest.EventObject(SplitContainerControl1, Me.Name)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
            ' Closing first keeps Open from throwing when the connection is already open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            ' Unlike BaslikGetir, this uses a new SqlCommand on Baglan.
            Dim bslk As New Obredex.Data.Eta.Titles(cmd, Obredex.Enums.Moduller.Kasa)
            Dim bResult As Obredex.Data.Eta.Titles.IResult
            bResult = bslk.Islem(Obredex.Data.Eta.Titles.Type.Acilan)
            lblacik1.Text = bResult.Saha1
            lblacik2.Text = bResult.Saha2
            lblacik3.Text = bResult.Saha3
            lblacik4.Text = bResult.Saha4
            lblacik5.Text = bResult.Saha5

            bResult = bslk.Islem(Obredex.Data.Eta.Titles.Type.Ozel)
            lblozkod1.Text = bResult.Saha1
            lblozkod2.Text = bResult.Saha2
            lblozkod3.Text = bResult.Saha3
            lblozkod4.Text = bResult.Saha4
            lblozkod5.Text = bResult.Saha5

            ' ValueMember and DisplayMember must name the ID and NAME columns of the table that
            ' EnumToDatatable returns.
            secGCFLAGMuh.DataSource = con.EnumToDatatable(GetType(Obredex.Enums.Eta.GcflagMuh))
            secGCFLAGMuh.ValueMember = "ID"
            secGCFLAGMuh.DisplayMember = "NAME"


            Dim vht As New Obredex.Views.Grid(GridViewKasaHareket)
            ' Both grids get the same ListeAyar(45, True) settings.
            vht.ListeAyar(45, True)

            Dim vkb As New Obredex.Views.Grid(GridViewKasaBakiye)
            vkb.ListeAyar(45, True)
            txtkaskod.Focus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form for a new record. The code field becomes editable, and txtdurum is set to
    ''' "Yeni Kart".
    ''' </summary>
    Public Sub yeni_kasakarti()
        Try
            txtkaskod.Text = ""

            txtkasadi.Text = ""
            txtkasadi2.Text = ""
            txtkasadi3.Text = ""

            txtkasyetkili.Text = ""
            txtkasyetkili2.Text = ""
            txtkasyetkili3.Text = ""

            txtkasacik1.Text = ""
            txtkasacik2.Text = ""
            txtkasacik3.Text = ""
            txtkasacik4.Text = ""
            txtkasacik5.Text = ""

            txtkasozkod1.Text = ""
            txtkasozkod2.Text = ""
            txtkasozkod3.Text = ""
            txtkasozkod4.Text = ""
            txtkasozkod5.Text = ""

            txtkasmuhkodu.Text = ""
            txtkassevno.Text = ""
            txtkasdovkod.Text = ""
            txtkasdovtur.Text = ""

            ' These string values are overwritten by the integer assignments further down. A new
            ' card therefore ends with all three lookups at 0, while Load's defaults are 1, 1 and
            ' 0.
            txtkascalflag.EditValue = "1"
            txtkastersbak.EditValue = "1"
            txtkastarkontrol.EditValue = "0"

            txtkassontahsiltar.Text = ""
            txtkassontediyetar.Text = ""
            txtkassononaytar.Text = ""

            txtkasenaz.Text = ""
            txtkasencok.Text = ""

            txtkaskod.Properties.ReadOnly = False
            txtkascalflag.EditValue = 0
            txtkastersbak.EditValue = 0
            txtkastarkontrol.EditValue = 0

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            ' The WHERE 1=0 filter returns no rows but still gives the KASAHAR column schema. The
            ' pivot grid keeps its field structure and shows empty data.
            cmd.CommandText = "SELECT * FROM KASAHAR WITH(NOLOCK) WHERE 1=0"
            Dim sda As New SqlDataAdapter(cmd)
            Dim dstbl As New DataTable
            sda.Fill(dstbl)
            ' The two grids are cleared by giving each an empty string as its data source.
            GridControl1.DataSource = ""
            GridControl2.DataSource = ""
            PivotGridControl1.DataSource = dstbl
            txtkaskod.Focus()
            txtdurum.Text = "Yeni Kart"
            bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
