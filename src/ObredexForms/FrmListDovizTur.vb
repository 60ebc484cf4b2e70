''' <summary>Exchange-rate types (buying, selling, effective).</summary>
Public Class FrmListDovizTur
    Inherits FrmListTemel

    Public Class IResult
        Public Property DovTurKod As String = ""
        Public Property DovTurAdi As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked type here, trimmed.
    ''' </summary>
    Public Result As New List(Of IResult)

    Public Sub New()
        Text = "Döviz Kur Türleri"
        Kolon("DOVTURKOD", "Kur Türü", 120)
        Kolon("DOVTURADI", "Açıklama", 300)
        ' The search text is matched against code and description joined by a space.
        Sorgu = "SELECT DOVTURKOD, DOVTURADI FROM DOVIZTUR WITH(NOLOCK) WHERE (DOVTURKOD + ' ' + DOVTURADI) LIKE '%' + @Arama + '%' ORDER BY DOVTURKOD"
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        Result.Add(New IResult With {.DovTurKod = Dr("DOVTURKOD").ToString.Trim, .DovTurAdi = Dr("DOVTURADI").ToString.Trim})
    End Sub
End Class
