Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>Ledger voucher: the MUHFIS header and its MUHHAR lines, read only.</summary>
Public Class FrmMuhasebeFis
    Inherits XtraForm

    Dim Msg As New Obredex.Editors.Messages

    ''' <summary>
    ''' Header boxes are laid out on this panel in a 2 x 3 grid by Alan.
    ''' </summary>
    Public Panel1 As New PanelControl With {.Dock = DockStyle.Top, .Height = 100}
    Public txtRefNo, txtTarih, txtFisNo, txtFisTip, txtHazKod, txtBorcTop, txtAlacakTop As TextEdit
    Public GridControl1 As New GridControl With {.Dock = DockStyle.Fill}
    Public GridView1 As New GridView

    Public Sub New()
        Text = "Muhasebe Fişi"
        Size = New Size(900, 520)
        StartPosition = FormStartPosition.CenterScreen
        txtRefNo = Alan(Panel1, "Ref No", 0, 0)
        txtTarih = Alan(Panel1, "Tarih", 0, 1)
        txtFisNo = Alan(Panel1, "Fiş No", 0, 2)
        txtFisTip = Alan(Panel1, "Fiş Tipi", 1, 0)
        txtHazKod = Alan(Panel1, "Hazırlayan", 1, 1)
        txtBorcTop = Alan(Panel1, "Borç / Alacak", 1, 2)
        ' Debit and credit totals share cell (1,2). The credit box gets no caption and is moved 10
        ' units right of the debit box: 450 + 180 = 630, so it starts at 640.
        txtAlacakTop = Alan(Panel1, "", 1, 2)
        txtAlacakTop.Left = txtBorcTop.Right + 10
        ' All header boxes are made read-only, since this form only shows vouchers.
        For Each Kutu In Panel1.Controls.OfType(Of TextEdit)
            Kutu.Properties.ReadOnly = True
        Next
        GridControl1.MainView = GridView1
        GridView1.GridControl = GridControl1
        GridView1.OptionsBehavior.Editable = False
        Kolon(GridView1, "MUHHARSIRANO", "Sıra", 40)
        Kolon(GridView1, "MUHHARMUHKOD", "Hesap Kodu", 110)
        Kolon(GridView1, "MUHADI1", "Hesap Adı", 220)
        Kolon(GridView1, "MUHHAREVRAKNO", "Evrak No", 90)
        ' The format strings pick date and numeric display through Kolon's "n" rule.
        Kolon(GridView1, "MUHHAREVRAKTAR", "Evrak Tarihi", 80, "dd.MM.yyyy")
        Kolon(GridView1, "BORC", "Borç", 100, "n2")
        Kolon(GridView1, "ALACAK", "Alacak", 100, "n2")
        Controls.Add(GridControl1)
        Controls.Add(Panel1)
    End Sub

    ''' <summary>Shows the ledger voucher with this reference.</summary>
    Public Sub Eski(RefNo As Integer)
        Try
            ' A LEFT JOIN keeps the voucher even when its type has no MUHFISTIP row; the
            ' description then reads ''.
            Dim Dt = Getir("SELECT T1.*, ISNULL(T2.MUHFTACIKLAMA,'') AS MUHFTACIKLAMA FROM MUHFIS T1 WITH(NOLOCK) " &
                           "LEFT JOIN MUHFISTIP T2 ON T2.MUHFTNO=T1.MUHFISCINSI WHERE MUHFISREFNO=@REFNO", "@REFNO", CStr(RefNo))
            ' When the ref is not found, a message is shown and the form keeps whatever it held
            ' before.
            If Dt.Rows.Count = 0 Then Msg.Mesaj("Kayıt Bulunamadı ...", True) : Exit Sub
            Dim Dr = Dt.Rows(0)
            txtRefNo.Text = RefNo.ToString
            txtTarih.Text = CDate(Dr("MUHFISTAR")).ToString("dd.MM.yyyy")
            txtFisNo.Text = Dr("MUHFISNO").ToString.Trim
            ' The type shows as number and description, for example "2-" followed by the
            ' description, or "2-" alone when none exists.
            txtFisTip.Text = Dr("MUHFISCINSI").ToString & "-" & Dr("MUHFTACIKLAMA").ToString.Trim
            txtHazKod.Text = Dr("MUHFISHAZKOD").ToString.Trim
            ' MUHHARBATIPI 1 puts the amount under debit and 2 under credit; any other value
            ' leaves both at 0. A type-2 line of 150 gives BORC 0 and ALACAK 150.
            Dim Satirlar = Getir("SELECT MUHHARSIRANO, MUHHARMUHKOD, ISNULL(T2.MUHADI1,'') AS MUHADI1, MUHHAREVRAKNO, MUHHAREVRAKTAR, " &
                "CASE WHEN MUHHARBATIPI=1 THEN MUHHARTUTAR ELSE 0 END AS BORC, CASE WHEN MUHHARBATIPI=2 THEN MUHHARTUTAR ELSE 0 END AS ALACAK " &
                "FROM MUHHAR T1 WITH(NOLOCK) LEFT JOIN MUHHESAP T2 ON T2.MUHKOD=T1.MUHHARMUHKOD WHERE MUHHARREFNO=@REFNO ORDER BY MUHHARSIRANO, MUHHARBATIPI", "@REFNO", CStr(RefNo))
            ' Totals are summed on the client from the same rows the grid shows. Lines of 100
            ' debit, 60 credit and 40 credit give 100.00 and 100.00.
            Dim Borc As Decimal = 0, Alacak As Decimal = 0
            For Each Satir As DataRow In Satirlar.Rows
                Borc += CDec(Satir("BORC"))
                Alacak += CDec(Satir("ALACAK"))
            Next
            txtBorcTop.Text = Borc.ToString("n2")
            txtAlacakTop.Text = Alacak.ToString("n2")
            GridControl1.DataSource = Satirlar
            Text = "Muhasebe Fişi (" & RefNo & ")"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
