Imports System.Data.SqlClient

Namespace Obredex.Data.Eta

    ''' <summary>Business checks; a failed check shows its message and returns False.</summary>
    Public Class Controls
        Dim Command As SqlCommand
        Dim Msg As New Obredex.Editors.Messages

        Sub New(_Command As SqlCommand)
            Command = _Command
        End Sub

        ''' <summary>The ledger account exists and is a leaf: no account "code + space + …" below it.</summary>
        Public Function Muhasebe(MuhKod As String) As Boolean
            MuhKod = If(MuhKod, "").Trim
            If MuhKod = "" Then
                Msg.Mesaj("Kasa Kartına Ait Muhasebe Hesabı Bulunamadı ...", True) : Return False
            End If
            If CInt(Deger(Command, "SELECT COUNT(*) FROM MUHHESAP WHERE MUHKOD=@E0", MuhKod)) = 0 Then
                Msg.Mesaj("(" & MuhKod & ") Muhasebe Hesabı Tabloda Kayıtlı Değil ...", True) : Return False
            End If
            If CInt(Deger(Command, "SELECT COUNT(*) FROM MUHHESAP WHERE MUHKOD LIKE @E0", MuhKod & " %")) > 0 Then
                Msg.Mesaj("(" & MuhKod & ") Belirtmiş Olduğunuz Muhasebe Hesabının Alt Seviyesi Mevcut ...", True) : Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' The date lies in the cash card's working window around today: TarKont 1 the day, 2 the
        ''' week (Monday to Sunday), 3 the month, 4 the year; 0 no check.
        ''' </summary>
        Public Function KasaCalisma(TarKont As Integer, Tarih As Date) As Boolean
            Dim Bugun = Today
            Dim Hafta = Bugun.AddDays(-((CInt(Bugun.DayOfWeek) + 6) Mod 7))
            Dim Uygun As Boolean
            Select Case TarKont
                Case 1 : Uygun = Tarih.Date = Bugun
                Case 2 : Uygun = Tarih.Date >= Hafta And Tarih.Date < Hafta.AddDays(7)
                Case 3 : Uygun = Tarih.Year = Bugun.Year And Tarih.Month = Bugun.Month
                Case 4 : Uygun = Tarih.Year = Bugun.Year
                Case Else : Uygun = True
            End Select
            If Not Uygun Then Msg.Mesaj("Kasa Kartı Bu Tarihte İşlem Görmez (" & Tarih.ToString("dd.MM.yyyy") & ") ...", True)
            Return Uygun
        End Function

    End Class

End Namespace
