''' <summary>Ledger account picker over MUHHESAP.</summary>
Public Class FrmListMuhasebe
    Inherits ObredexForms.FrmListTemel

    Public Class IResult
        Public Property HesKod As String = ""
        Public Property HesAdi As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked account here, with code and first name trimmed.
    ''' </summary>
    Public Result As New List(Of IResult)

    Public Sub New(_FormDialog As Boolean)
        Text = "Muhasebe Hesapları"
        Kolon("MUHKOD", "Hesap Kodu", 150)
        Kolon("MUHADI1", "Hesap Adı", 400)
        ' The search text is matched against account code and first name joined by a space.
        Sorgu = "SELECT MUHKOD, MUHADI1 FROM MUHHESAP WITH(NOLOCK) WHERE (MUHKOD + ' ' + MUHADI1) LIKE '%' + @Arama + '%' ORDER BY MUHKOD"
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        Result.Add(New IResult With {.HesKod = Dr("MUHKOD").ToString.Trim, .HesAdi = Dr("MUHADI1").ToString.Trim})
    End Sub
End Class
