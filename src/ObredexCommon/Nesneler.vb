Namespace Nesneler

    ''' <summary>The signed-in user's row of the master database's TKULDETAY.</summary>
    Public Class KullaniciBilgi
        Public Property KULKOD As String = ""
        Public Property KULADI As String = ""
        Public Property KULYETKIKOD As String = ""
        Public Property KULKISITKOD As String = ""
        Public Property KULSEVNO As Integer = 0
    End Class

    ''' <summary>Which modules the company uses.</summary>
    Public Class ConfigBilgi
        Public Property MdlCari As Boolean = False
        Public Property MdlMuhasebe As Boolean = False
    End Class

    ''' <summary>The user's defaults for a new voucher header.</summary>
    Public Class KullaniciOzellik
        Public Property HazKod As String = ""
        Public Property KontKod As String = ""
        Public Property OnayKod As String = ""
        Public Property MasrafMerkezi As String = ""
        Public Property IsyeriKodu As String = ""
    End Class

End Namespace
