''' <summary>Users of the master database.</summary>
Public Class FrmListKulKart
    Inherits FrmListTemel

    Public Class IResult
        Public Property KulKod As String = ""
        Public Property KulAdi As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked user here, trimmed.
    ''' </summary>
    Public Result As New List(Of IResult)

    Public Sub New()
        Text = "Kullanıcılar"
        Kolon("KULKOD", "Kullanıcı Kodu", 150)
        Kolon("KULADI", "Kullanıcı Adı", 300)
        ' The table is read from the database named by Islemler.MasterName, not from the
        ' connection's own database. The search covers code and name.
        Sorgu = "SELECT KULKOD, KULADI FROM " & Islemler.MasterName & "..TKULDETAY WITH(NOLOCK) " &
            "WHERE (KULKOD + ' ' + KULADI) LIKE '%' + @Arama + '%' ORDER BY KULKOD"
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        Result.Add(New IResult With {.KulKod = Dr("KULKOD").ToString.Trim, .KulAdi = Dr("KULADI").ToString.Trim})
    End Sub
End Class
