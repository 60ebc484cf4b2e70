Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>Statement of one customer: its CARHAR lines between two dates with a running balance.</summary>
Public Class FrmRprCarEkstre
    Inherits XtraForm

    ''' <summary>True while the screen holds changes not yet listed.</summary>
    Public Property Bekle As Boolean = False

    Dim Msg As New Obredex.Editors.Messages

    Public Panel1 As New PanelControl With {.Dock = DockStyle.Top, .Height = 75}
    Public WithEvents txtCarKod As New ButtonEdit
    Public txtCarUnvan As TextEdit
    Public txtIlkTar As New DateEdit
    Public txtSonTar As New DateEdit
    Public WithEvents btnListele As New Button With {.Text = "Listele"}
    Public GridControl1 As New GridControl With {.Dock = DockStyle.Fill}
    Public GridView1 As New GridView

    Public Sub New()
        Text = "Cari Ekstre"
        Size = New Size(900, 560)
        StartPosition = FormStartPosition.CenterScreen
        ' One plain button is added so that its ButtonClick opens the customer list.
        txtCarKod.Properties.Buttons.AddRange(New EditorButton() {New EditorButton()})
        Alan(Panel1, "Cari Kodu", 0, 0, txtCarKod)
        txtCarUnvan = Alan(Panel1, "Ünvanı", 0, 1, Nothing, 210)
        txtCarUnvan.Properties.ReadOnly = True
        Alan(Panel1, "İlk Tarih", 1, 0, txtIlkTar, 100)
        Alan(Panel1, "Son Tarih", 1, 1, txtSonTar, 100)
        btnListele.Location = New Point(560, 10)
        Panel1.Controls.Add(btnListele)
        GridControl1.MainView = GridView1
        GridView1.GridControl = GridControl1
        GridView1.OptionsBehavior.Editable = False
        Kolon(GridView1, "CARHARTAR", "Tarih", 80, "dd.MM.yyyy")
        Kolon(GridView1, "CARHARREFNO", "Ref No", 60)
        Kolon(GridView1, "CARHAREVRAKNO", "Evrak No", 90)
        Kolon(GridView1, "CARHARACIKLAMA", "Açıklama", 250)
        Kolon(GridView1, "BORC", "Borç", 100, "n2")
        Kolon(GridView1, "ALACAK", "Alacak", 100, "n2")
        Kolon(GridView1, "BAKIYE", "Bakiye", 100, "n2")
        Controls.Add(GridControl1)
        Controls.Add(Panel1)
    End Sub

    ''' <summary>Empties the screen: no customer, the current year as the date range.</summary>
    Public Sub Yeni()
        txtCarKod.Text = ""
        txtCarUnvan.Text = ""
        ' The default range runs from 1 January to 31 December of the current year.
        txtIlkTar.EditValue = New Date(Today.Year, 1, 1)
        txtSonTar.EditValue = New Date(Today.Year, 12, 31)
        GridControl1.DataSource = Nothing
        Bekle = False
    End Sub

    Public Sub TekCariGetir(CarKod As String)
        Try
            Dim Dt = Getir("SELECT CARUNVAN FROM CARKART WITH(NOLOCK) WHERE CARKOD=@CARKOD", "@CARKOD", CarKod)
            txtCarKod.Text = CarKod
            txtCarUnvan.Text = If(Dt.Rows.Count > 0, Dt.Rows(0)("CARUNVAN").ToString.Trim, "")
            ' The title lookup does not reject an unknown code. The typed code stays with an empty
            ' title, and Bekle marks the screen as not yet listed until CariEkstreGetir clears it.
            Bekle = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Lists the lines up to the last date; lines before the first date become one brought-forward row.</summary>
    Public Sub CariEkstreGetir()
        Try
            ' An empty date box widens the range. No first date means nothing is brought forward,
            ' and no last date takes every line up to year 9999.
            Dim IlkTar As Date = If(TypeOf txtIlkTar.EditValue Is Date, CDate(txtIlkTar.EditValue), New Date(1900, 1, 1))
            Dim SonTar As Date = If(TypeOf txtSonTar.EditValue Is Date, CDate(txtSonTar.EditValue), New Date(9999, 12, 31))
            ' There is no lower date bound, because lines before IlkTar are needed for the
            ' brought-forward totals. SONTAR is sent as yyyyMMdd, which SQL Server reads the same
            ' under any language setting. The ordering fixes the order in which the running
            ' balance builds up.
            Dim Dt = Getir("SELECT CARHARTAR, CARHARREFNO, CARHAREVRAKNO, CARHARACIKLAMA, " &
                "CASE WHEN CARHARGCFLAG=1 THEN CARHARTUTAR ELSE 0 END AS BORC, CASE WHEN CARHARGCFLAG=2 THEN CARHARTUTAR ELSE 0 END AS ALACAK " &
                "FROM CARHAR WITH(NOLOCK) WHERE CARHARCARKOD=@CARKOD AND CARHARTAR<=@SONTAR ORDER BY CARHARTAR, CARHARREFNO, CARHARSIRANO",
                "@CARKOD", txtCarKod.Text.Trim, "@SONTAR", SonTar.ToString("yyyyMMdd"))
            Dt.Columns.Add("BAKIYE", GetType(Decimal))
            Dim Bakiye As Decimal = 0, DevBorc As Decimal = 0, DevAlacak As Decimal = 0
            ' Dt.Select() returns a separate array of rows, so removing rows from Dt inside this
            ' loop does not disturb the iteration.
            For Each Dr In Dt.Select()
                ' The balance runs over every line, removed ones included. For example, debit 100
                ' and credit 30 before IlkTar, then an in-range debit of 50, gives a Devreden row
                ' of 70 and 120 on the first shown line.
                Bakiye += CDec(Dr("BORC")) - CDec(Dr("ALACAK"))
                If CDate(Dr("CARHARTAR")) < IlkTar Then
                    DevBorc += CDec(Dr("BORC"))
                    DevAlacak += CDec(Dr("ALACAK"))
                    Dt.Rows.Remove(Dr)
                Else
                    Dr("BAKIYE") = Bakiye
                End If
            Next
            ' The row is added when either total is non-zero, even if they cancel to a BAKIYE of
            ' 0. Inserting at index 0 puts it first, and its date and reference stay DBNull.
            If DevBorc <> 0 Or DevAlacak <> 0 Then
                Dim Dev = Dt.NewRow
                Dev("CARHARACIKLAMA") = "Devreden"
                Dev("BORC") = DevBorc
                Dev("ALACAK") = DevAlacak
                Dev("BAKIYE") = DevBorc - DevAlacak
                Dt.Rows.InsertAt(Dev, 0)
            End If
            GridControl1.DataSource = Dt
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtCarKod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtCarKod.ButtonClick
        Try
            Dim Liste As New FrmListCarKart(True)
            Liste.txtAra.Text = txtCarKod.Text.Trim
            ' The list opens with the current code as search text. OK loads and lists the chosen
            ' customer at once, and cancelling leaves the screen unchanged.
            If Liste.ShowDialog = DialogResult.OK Then
                TekCariGetir(Liste.Result(0).CarKod)
                CariEkstreGetir()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnListele_Click(sender As Object, e As EventArgs) Handles btnListele.Click
        ' Re-reads the title for whatever code is typed, then lists. An empty code is still
        ' queried, with an empty @CARKOD.
        TekCariGetir(txtCarKod.Text.Trim)
        CariEkstreGetir()
    End Sub
End Class
