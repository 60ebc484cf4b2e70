Imports System.Data.SqlClient

Namespace Obredex.Data.Eta.Manage

    ''' <summary>Customer vouchers (CARFIS header, CARHAR lines).</summary>
    Public Class ManageCari
        Dim Command As SqlCommand
        Dim MasterName As String
        Dim KulKod As String

        Sub New(_Command As SqlCommand, _MasterName As String, _KulKod As String)
            Command = _Command
            MasterName = _MasterName
            KulKod = _KulKod
        End Sub

        ''' <summary>Deletes every customer voucher generated under one top reference.</summary>
        Public Sub DeleteCariTopRefFis(TopRefNo As Integer)
            Yaz(Command, "DELETE FROM CARFIS WHERE CARFISTOPREFNO=@E0", TopRefNo)
            Yaz(Command, "DELETE FROM CARHAR WHERE CARHARTOPREFNO=@E0", TopRefNo)
        End Sub

    End Class

End Namespace
