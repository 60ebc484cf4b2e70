Imports System.Data.SqlClient

Namespace Obredex.Data.Eta

    ''' <summary>User-defined captions of a module's field groups (table BASLIK).</summary>
    Public Class Titles
        ''' <summary>
        ''' Both are fixed by the constructor, and every Islem call runs its query on this command
        ''' with this module number.
        ''' </summary>
        Dim Command As SqlCommand
        Dim Modul As Integer

        Sub New(_Command As SqlCommand, _Modul As Integer)
            Command = _Command
            Modul = _Modul
        End Sub

        ''' <summary>
        ''' Reads the first matching BASLIK row. The column aliases equal IResult's property names,
        ''' so Doldur fills them by name. With no row, or with a NULL column, that caption stays an
        ''' empty string.
        ''' </summary>
        Public Function Islem(Tip As Type) As IResult
            Dim Result As New IResult
            Dim Dt = Tablo(Command, "SELECT TOP 1 BASSAHA1 AS Saha1,BASSAHA2 AS Saha2,BASSAHA3 AS Saha3,BASSAHA4 AS Saha4,BASSAHA5 AS Saha5 FROM BASLIK WHERE BASMODUL=@E0 AND BASTIP=@E1", Modul, CInt(Tip))
            If Dt.Rows.Count > 0 Then Doldur(Result, Dt.Rows(0))
            Return Result
        End Function

        Public Class IResult
            Public Property Saha1 As String = ""
            Public Property Saha2 As String = ""
            Public Property Saha3 As String = ""
            Public Property Saha4 As String = ""
            Public Property Saha5 As String = ""
        End Class

        ''' <summary>Field groups: card special codes and free fields (two names each), voucher special codes and descriptions.</summary>
        Public Enum Type
            ''' <summary>
            ''' Names come in pairs that share a number, so Ozel and OzelKod both send BASTIP 1 and
            ''' read the same row.
            ''' </summary>
            Ozel = 1
            OzelKod = 1
            Acilan = 2
            Aciklama = 2
            Fis = 3
            FisAlan = 4
        End Enum

    End Class

End Namespace
