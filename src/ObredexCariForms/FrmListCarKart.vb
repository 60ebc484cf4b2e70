''' <summary>Customer picker over CARKART; callers may fill txtAra before showing it.</summary>
Public Class FrmListCarKart
    Inherits ObredexForms.FrmListTemel

    Public Class IResult
        Public Property CarKod As String = ""
        Public Property Unvan1 As String = ""
    End Class
    Public Result As New List(Of IResult)

    Public Sub New(_FormDialog As Boolean)
        Text = "Cari Kartlar"
        Kolon("CARKOD", "Cari Kodu", 150)
        Kolon("CARUNVAN", "Ünvanı", 400)
        ' A row matches when the search text appears anywhere in the code and title joined by one
        ' space. For example, "01 AB" matches code "01" with title "ABC".
        Sorgu = "SELECT CARKOD, CARUNVAN FROM CARKART WITH(NOLOCK) WHERE (CARKOD + ' ' + CARUNVAN) LIKE '%' + @Arama + '%' ORDER BY CARKOD"
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        ' Each chosen row adds one trimmed code and title pair, and callers read Result(0).
        Result.Add(New IResult With {.CarKod = Dr("CARKOD").ToString.Trim, .Unvan1 = Dr("CARUNVAN").ToString.Trim})
    End Sub
End Class
