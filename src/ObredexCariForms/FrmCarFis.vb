Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>Customer voucher: the CARFIS header and its CARHAR lines, read only.</summary>
Public Class FrmCarFis
    Inherits XtraForm

    Dim Msg As New Obredex.Editors.Messages

    Public Panel1 As New PanelControl With {.Dock = DockStyle.Top, .Height = 130}
    Public txtRefNo, txtTarih, txtFisTip, txtEvrakNo, txtCarKod, txtCarUnvan, txtAciklama, txtBorcTop, txtAlacakTop As TextEdit
    Public GridControl1 As New GridControl With {.Dock = DockStyle.Fill}
    Public GridView1 As New GridView

    Public Sub New()
        Text = "Cari Fiş"
        Size = New Size(900, 520)
        StartPosition = FormStartPosition.CenterScreen
        txtRefNo = Alan(Panel1, "Ref No", 0, 0)
        txtTarih = Alan(Panel1, "Tarih", 0, 1)
        txtFisTip = Alan(Panel1, "Fiş Tipi", 0, 2)
        txtEvrakNo = Alan(Panel1, "Evrak No", 0, 3)
        txtCarKod = Alan(Panel1, "Cari Kodu", 1, 0)
        txtCarUnvan = Alan(Panel1, "Ünvanı", 1, 1, Nothing, 400)
        txtAciklama = Alan(Panel1, "Açıklama", 1, 2, Nothing, 400)
        txtBorcTop = Alan(Panel1, "Borç / Alacak", 1, 3)
        ' txtAlacakTop gets the same two position numbers as txtBorcTop and an empty caption. The
        ' next line then moves it 10 pixels past txtBorcTop's right edge, so the debit and credit
        ' totals sit side by side under the one "Borç / Alacak" caption.
        txtAlacakTop = Alan(Panel1, "", 1, 3)
        txtAlacakTop.Left = txtBorcTop.Right + 10
        ' Only boxes already in Panel1.Controls at this point become read-only, so any TextEdit
        ' added after this loop would stay editable.
        For Each Kutu In Panel1.Controls.OfType(Of TextEdit)
            Kutu.Properties.ReadOnly = True
        Next
        GridControl1.MainView = GridView1
        GridView1.GridControl = GridControl1
        GridView1.OptionsBehavior.Editable = False
        Kolon(GridView1, "CARHARSIRANO", "Sıra", 40)
        Kolon(GridView1, "CARHARTAR", "Tarih", 80, "dd.MM.yyyy")
        Kolon(GridView1, "CARHARISTIPKOD", "İşlem Tipi", 90)
        Kolon(GridView1, "CARHAREVRAKNO", "Evrak No", 90)
        Kolon(GridView1, "CARHARACIKLAMA", "Açıklama", 220)
        ' BORC and ALACAK are not CARHAR columns. They are aliases computed by the line query in
        ' EskiCariFis, so these field names must match those aliases.
        Kolon(GridView1, "BORC", "Borç", 90, "n2")
        Kolon(GridView1, "ALACAK", "Alacak", 90, "n2")
        Kolon(GridView1, "CARHARDOVKOD", "Döviz", 50)
        Kolon(GridView1, "CARHARDOVTUTAR", "Döviz Tutarı", 90, "n2")
        ' The Fill grid is added before the Top panel. WinForms docks later-added controls first,
        ' so the panel takes the top strip and the grid fills the rest. Swapping these two lines
        ' would let the grid run under the panel.
        Controls.Add(GridControl1)
        Controls.Add(Panel1)
    End Sub

    ''' <summary>Shows the customer voucher with this reference.</summary>
    Public Sub EskiCariFis(RefNo As Integer)
        Try
            ' The LEFT JOIN keeps a voucher whose type has no CARFISTIP row, and ISNULL turns its
            ' missing description into an empty string. The reference is passed as text through
            ' CStr.
            Dim Dt = Getir("SELECT T1.*, ISNULL(T2.CARFTACIKLAMA,'') AS CARFTACIKLAMA FROM CARFIS T1 WITH(NOLOCK) " &
                           "LEFT JOIN CARFISTIP T2 ON T2.CARFTNO=T1.CARFISTIPI WHERE CARFISREFNO=@REFNO", "@REFNO", CStr(RefNo))
            ' An unknown reference shows a message and leaves every field and the grid as they
            ' were.
            If Dt.Rows.Count = 0 Then Msg.Mesaj("Kayıt Bulunamadı ...", True) : Exit Sub
            Dim Dr = Dt.Rows(0)
            txtRefNo.Text = RefNo.ToString
            ' CDate and CDec need non-null values. A DBNull date or total throws into the Catch
            ' after the earlier fields have already been filled.
            txtTarih.Text = CDate(Dr("CARFISTAR")).ToString("dd.MM.yyyy")
            ' Type number and trimmed description are joined with a dash. For example, type 5 with
            ' description "ABC " gives "5-ABC".
            txtFisTip.Text = Dr("CARFISTIPI").ToString & "-" & Dr("CARFTACIKLAMA").ToString.Trim
            txtEvrakNo.Text = Dr("CARFISEVRAKNO1").ToString.Trim
            txtCarKod.Text = Dr("CARFISCARKOD").ToString.Trim
            txtCarUnvan.Text = Dr("CARFISCARUNVAN").ToString.Trim
            txtAciklama.Text = Dr("CARFISACIKLAMA1").ToString.Trim
            txtBorcTop.Text = CDec(Dr("CARFISBORCTOP")).ToString("n2")
            txtAlacakTop.Text = CDec(Dr("CARFISALACAKTOP")).ToString("n2")
            ' A line's amount goes to BORC when its flag is 1 and to ALACAK when it is 2, and any
            ' other flag shows 0 in both. For example, 250 with flag 2 gives BORC 0 and ALACAK
            ' 250.
            GridControl1.DataSource = Getir("SELECT CARHARSIRANO, CARHARTAR, CARHARISTIPKOD, CARHAREVRAKNO, CARHARACIKLAMA, " &
                "CASE WHEN CARHARGCFLAG=1 THEN CARHARTUTAR ELSE 0 END AS BORC, CASE WHEN CARHARGCFLAG=2 THEN CARHARTUTAR ELSE 0 END AS ALACAK, " &
                "CARHARDOVKOD, CARHARDOVTUTAR FROM CARHAR WITH(NOLOCK) WHERE CARHARREFNO=@REFNO ORDER BY CARHARSIRANO", "@REFNO", CStr(RefNo))
            ' The reference is appended to the title, for example "Cari Fiş (1024)".
            Text = "Cari Fiş (" & RefNo & ")"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
