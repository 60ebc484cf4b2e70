''' <summary>Currency codes.</summary>
Public Class FrmListDovizKod
    Inherits FrmListTemel

    Public Class IResult
        Public Property DovKod As String = ""
        Public Property DovAdi As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked code and name here, trimmed.
    ''' </summary>
    Public Result As New List(Of IResult)

    Public Sub New()
        Text = "Döviz Kodları"
        Kolon("DOVKOD", "Döviz Kodu", 120)
        Kolon("DOVADI", "Döviz Adı", 300)
        ' The search text is matched against code and name joined by a space, so it can hit either
        ' one.
        Sorgu = "SELECT DOVKOD, DOVADI FROM DOVIZKOD WITH(NOLOCK) WHERE (DOVKOD + ' ' + DOVADI) LIKE '%' + @Arama + '%' ORDER BY DOVKOD"
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        Result.Add(New IResult With {.DovKod = Dr("DOVKOD").ToString.Trim, .DovAdi = Dr("DOVADI").ToString.Trim})
    End Sub
End Class
