Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Data.Eta.Models

Namespace Obredex.Data.Eta.Manage

    ''' <summary>Ledger vouchers (MUHFIS header, MUHHAR lines).</summary>
    Public Class ManageMuhasebe
        Dim Command As SqlCommand
        Dim MasterName As String
        Dim KulKod As String

        Sub New(_Command As SqlCommand, _MasterName As String, _KulKod As String)
            Command = _Command
            MasterName = _MasterName
            KulKod = _KulKod
        End Sub

        ''' <summary>
        ''' Writes each voucher with its lines. A voucher without a reference takes the next ledger
        ''' reference, one without a number the next number of its type's series. Returns one
        ''' IResult per voucher, in input order.
        ''' </summary>
        Public Function InsertMuhasebeFis(Fisler As List(Of ModelMuhasebeGrup.MUHFIS)) As List(Of IResult)
            Dim Genel As New Genel(Command)
            Dim Results As New List(Of IResult)
            For Each Fis In Fisler
                If Fis.MUHFISREFNO = 0 Then Fis.MUHFISREFNO = Genel.GetEtaRefNo(4, Command)
                If Fis.MUHFISNO = "" Then
                    Dim Seri = CInt(Deger(Command, "SELECT ISNULL(MAX(MUHFTEVRAKNO),0) FROM MUHFISTIP WHERE MUHFTNO=@E0", Fis.MUHFISCINSI))
                    Fis.MUHFISNO = Genel.GetEtaEvrakNo(4, Seri)
                End If
                ModelYaz("MUHFIS", Fis)
                For Each Har In Fis.MUHHARLIST
                    Har.MUHHARREFNO = Fis.MUHFISREFNO
                    ModelYaz("MUHHAR", Har)
                Next
                Genel.SetEtaRefNo(4, Fis.MUHFISREFNO)
                Results.Add(New IResult With {.RefNo = Fis.MUHFISREFNO, .EvrakNo = Fis.MUHFISNO})
            Next
            Return Results
        End Function

        Public Sub DeleteMuhasebeFis(RefNo As Integer)
            Yaz(Command, "DELETE FROM MUHHAR WHERE MUHHARREFNO=@E0", RefNo)
            Yaz(Command, "DELETE FROM MUHFIS WHERE MUHFISREFNO=@E0", RefNo)
        End Sub

        ''' <summary>
        ''' E-ledger document type of a line: the MUHBELTUR row of the module that matches the
        ''' general voucher type and the operation type best (0 = any); 0 when none matches.
        ''' </summary>
        Public Function BelgeTur(IslemTipNo As Integer, GenFisTipNo As Integer, Modul As Integer) As Integer
            Return CInt(If(Deger(Command, "SELECT TOP 1 BELTUR FROM MUHBELTUR WHERE BELMODUL=@E0 AND BELGENFTNO IN (@E1,0) AND BELISLEMNO IN (@E2,0) ORDER BY BELISLEMNO DESC,BELGENFTNO DESC",
                                   Modul, GenFisTipNo, IslemTipNo), 0))
        End Function

        ''' <summary>Inserts a model's simple properties as the same-named columns.</summary>
        Private Sub ModelYaz(Tablo As String, Model As Object)
            Dim Kolonlar As New List(Of String)
            Dim Degerler As New List(Of Object)
            For Each p In Model.GetType.GetProperties
                If p.PropertyType.IsValueType Or p.PropertyType Is GetType(String) Then Kolonlar.Add(p.Name) : Degerler.Add(p.GetValue(Model))
            Next
            Yaz(Command, "INSERT INTO " & Tablo & " (" & String.Join(",", Kolonlar) & ") VALUES (" &
                String.Join(",", Kolonlar.Select(Function(k, i) "@E" & i)) & ")", Degerler.ToArray)
        End Sub

        Public Class IResult
            Public RefNo As Integer
            Public EvrakNo As String
        End Class

    End Class

End Namespace
