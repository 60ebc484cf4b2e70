Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>Exchange rates entered within 15 days either side of a date, newest first.</summary>
Public Class FrmListDovKurGecmis
    Inherits FrmListTemel

    ''' <summary>
    ''' Shape of one picked rate, with trimmed texts.
    ''' </summary>
    Public Class IResult
        Public Property DovTar As Date
        Public Property DovKod As String = ""
        Public Property DovKur As Decimal = 0D
        Public Property DovTur As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked rows here for the caller to read after DialogResult OK.
    ''' </summary>
    Public Result As New List(Of IResult)

    ''' <summary>
    ''' Centre of the date window; every change of its value runs Liste again.
    ''' </summary>
    Public txtTarih As New DateEdit

    Public Sub New(_Tarih As Date)
        Text = "Döviz Kuru Geçmişi"
        txtTarih.Dock = DockStyle.Top
        txtTarih.EditValue = _Tarih.Date
        Controls.Add(txtTarih)
        AddHandler txtTarih.EditValueChanged, Sub() Liste()
        Kolon("DOVKURTAR", "Tarih", 100)
        Kolon("DOVKURKOD", "Döviz Kodu", 100)
        Kolon("DOVKURTUR", "Kur Türü", 100)
        Kolon("DOVKUR", "Kur", 120)
        Sorgu = "SELECT DOVKURTAR, DOVKURKOD, DOVKURTUR, DOVKUR FROM DOVKUR WITH(NOLOCK) WHERE DOVKURTAR BETWEEN @ILKTAR AND @SONTAR " &
            "AND (DOVKURKOD + ' ' + DOVKURTUR) LIKE '%' + @Arama + '%' ORDER BY DOVKURTAR DESC, DOVKURKOD, DOVKURTUR"
    End Sub

    Protected Overrides Sub Parametre(cmd As SqlCommand)
        ' An empty date edit falls back to today.
        Dim Tarih As Date = If(txtTarih.EditValue Is Nothing, Today, CDate(txtTarih.EditValue))
        ' BETWEEN includes both ends, so a date D covers D-15 through D+15, 31 days in all.
        cmd.Parameters.AddWithValue("@ILKTAR", Tarih.AddDays(-15))
        cmd.Parameters.AddWithValue("@SONTAR", Tarih.AddDays(15))
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        ' Rate and date are converted directly, and code and type are trimmed of padding.
        Result.Add(New IResult With {.DovTar = CDate(Dr("DOVKURTAR")), .DovKod = Dr("DOVKURKOD").ToString.Trim,
                   .DovKur = CDec(Dr("DOVKUR")), .DovTur = Dr("DOVKURTUR").ToString.Trim})
    End Sub
End Class
