Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Data.Eta.Models

Namespace Obredex.Data.Eta.Manage

    ''' <summary>
    ''' Loads the settings of one voucher type of a module (38 cash, 4 ledger, 2 customer, 3 invoice)
    ''' into ParamFisTip. An unknown type leaves the empty settings (all 0 / "").
    ''' </summary>
    Public Class ManageFisTip

        ''' <summary>
        ''' Every settings part is created along with the object, so callers can read any part
        ''' without a null check. Parts the module's query does not reach, and all parts when no row
        ''' matches, keep their default 0 and "" values.
        ''' </summary>
        Public ReadOnly Property ParamFisTip As New Parametre

        ''' <summary>
        ''' There is one lookup per module number, keyed by the voucher type number, and only the
        ''' first returned row is used. A module number other than 38, 4, 2 or 3 runs no query at
        ''' all.
        ''' </summary>
        Sub New(_Command As SqlCommand, FisTipNo As Integer, Modul As Integer, _MasterName As String)
            Dim Dt As System.Data.DataTable
            Select Case Modul
                Case 38
                    Dt = Tablo(_Command, "SELECT * FROM KASFISTIP WHERE KASFTNO=@E0", FisTipNo)
                    ' Both cash parts are read from the same KASFISTIP row, so that row must carry
                    ' the KASGEN columns as well as the KASFT ones.
                    If Dt.Rows.Count > 0 Then Doldur(ParamFisTip.Kasa, Dt.Rows(0)) : Doldur(ParamFisTip.KasaGenel, Dt.Rows(0))
                Case 4
                    Dt = Tablo(_Command, "SELECT * FROM MUHFISTIP WHERE MUHFTNO=@E0", FisTipNo)
                    If Dt.Rows.Count > 0 Then Doldur(ParamFisTip.Muhasebe, Dt.Rows(0)) : Doldur(ParamFisTip.MuhasebeGenel, Dt.Rows(0))
                Case 2
                    Dt = Tablo(_Command, "SELECT * FROM CARFISTIP WHERE CARFTNO=@E0", FisTipNo)
                    If Dt.Rows.Count > 0 Then Doldur(ParamFisTip.Cari, Dt.Rows(0))
                Case 3
                    Dt = Tablo(_Command, "SELECT * FROM FATFISTIP WHERE FATFTNO=@E0", FisTipNo)
                    If Dt.Rows.Count > 0 Then Doldur(ParamFisTip.Fatura, Dt.Rows(0))
            End Select
        End Sub

        Public Class Parametre
            Public Property Kasa As New MdlFisTip.Kasa
            Public Property KasaGenel As New MdlFisTip.KasaGenel
            Public Property Muhasebe As New MdlFisTip.Muhasebe
            Public Property MuhasebeGenel As New MdlFisTip.MuhasebeGenel
            Public Property Cari As New MdlFisTip.Cari
            Public Property CariGenel As New MdlFisTip.CariGenel
            Public Property Fatura As New MdlFisTip.Fatura
            Public Property FaturaGenel As New MdlFisTip.FaturaGenel
        End Class

    End Class

End Namespace
