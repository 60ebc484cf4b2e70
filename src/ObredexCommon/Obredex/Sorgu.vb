Imports System.Data.SqlClient

Namespace Obredex.SQL
    ''' <summary>Runs a statement on a caller's command: sets CommandText, adds the parameters and removes them again.</summary>
    Friend NotInheritable Class Sorgu
        Friend Shared Function Tablo(cmd As SqlCommand, sql As String, ParamArray ad_deger() As Object) As System.Data.DataTable
            Dim Eklenen As New List(Of SqlParameter)
            Try
                cmd.CommandText = sql
                For i = 0 To ad_deger.Length - 2 Step 2
                    Eklenen.Add(cmd.Parameters.AddWithValue(CStr(ad_deger(i)), CStr(ad_deger(i + 1))))
                Next
                Dim Dt As New System.Data.DataTable
                Using Adp As New SqlDataAdapter(cmd)
                    Adp.Fill(Dt)
                End Using
                Return Dt
            Finally
                For Each p In Eklenen
                    cmd.Parameters.Remove(p)
                Next
            End Try
        End Function
    End Class
End Namespace
