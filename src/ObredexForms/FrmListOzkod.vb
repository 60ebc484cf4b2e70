Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Enums

''' <summary>Special codes defined for a module and slot (1-5 card, 6-8 voucher header, Nesneler.KasaHar line).</summary>
Public Class FrmListOzkod
    Inherits FrmListTemel

    Public Class IResult
        Public Property OzKod As String = ""
        Public Property Aciklama As String = ""
    End Class
    ''' <summary>
    ''' Sec adds the picked special code and its description here, trimmed.
    ''' </summary>
    Public Result As New List(Of IResult)

    ''' <summary>
    ''' Slot number, matched against OZKNESNE; together with Modul it limits the list to the codes
    ''' defined for one field.
    ''' </summary>
    Dim Nesne As Integer
    Dim Modul As Moduller

    Public Sub New(_Nesne As Integer, _Modul As Moduller)
        Nesne = _Nesne
        Modul = _Modul
        Text = "Özel Kodlar"
        Kolon("OZKKOD", "Özel Kod", 150)
        Kolon("OZKACIKLAMA", "Açıklama", 400)
        Sorgu = "SELECT OZKKOD, OZKACIKLAMA FROM OZELKOD WITH(NOLOCK) WHERE OZKMODUL=@MODUL AND OZKNESNE=@NESNE " &
            "AND (OZKKOD + ' ' + OZKACIKLAMA) LIKE '%' + @Arama + '%' ORDER BY OZKKOD"
    End Sub

    Protected Overrides Sub Parametre(cmd As SqlCommand)
        cmd.Parameters.AddWithValue("@MODUL", CInt(Modul))
        cmd.Parameters.AddWithValue("@NESNE", Nesne)
    End Sub

    Protected Overrides Sub Sec(Dr As DataRow)
        Result.Add(New IResult With {.OzKod = Dr("OZKKOD").ToString.Trim, .Aciklama = Dr("OZKACIKLAMA").ToString.Trim})
    End Sub
End Class
