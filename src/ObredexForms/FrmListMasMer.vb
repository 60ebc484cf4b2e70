''' <summary>Cost centres.</summary>
Public Class FrmListMasMer
    Inherits FrmListTemel

    Public Class IResult
        Public Property MasMerKod As String = ""
        Public Property MasMerAdi As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked cost centre here, trimmed.
    ''' </summary>
    Public Result As New List(Of IResult)

    Public Sub New()
        Text = "Masraf Merkezleri"
        Kolon("MASMERKOD", "Masraf Merkezi", 150)
        Kolon("MASMERADI", "Açıklama", 400)
        ' The search text is matched against code and description joined by a space.
        Sorgu = "SELECT MASMERKOD, MASMERADI FROM MASMER WITH(NOLOCK) WHERE (MASMERKOD + ' ' + MASMERADI) LIKE '%' + @Arama + '%' ORDER BY MASMERKOD"
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        Result.Add(New IResult With {.MasMerKod = Dr("MASMERKOD").ToString.Trim, .MasMerAdi = Dr("MASMERADI").ToString.Trim})
    End Sub
End Class
