Imports System.Data.SqlClient

Namespace Obredex.SQL

    ''' <summary>
    ''' Runs one statement on the caller's command with values bound to @E0, @E1, … in order. The
    ''' parameters are removed again and readers closed, also when the statement fails.
    ''' </summary>
    Friend Module EtaKomut

        Function Tablo(Cmd As SqlCommand, Sql As String, ParamArray Degerler() As Object) As System.Data.DataTable
            Dim Dt As New System.Data.DataTable
            ' Parameters are added before the Try and removed in Finally, so a failing query does
            ' not leave @E parameters on the shared command for the next statement.
            Ekle(Cmd, Sql, Degerler)
            Try
                Using Da As New SqlDataAdapter(Cmd)
                    Da.Fill(Dt)
                End Using
            Finally
                Kaldir(Cmd, Degerler)
            End Try
            Return Dt
        End Function

        Function Deger(Cmd As SqlCommand, Sql As String, ParamArray Degerler() As Object) As Object
            Ekle(Cmd, Sql, Degerler)
            Try
                ' ExecuteScalar gives the first column of the first row: Nothing when no row comes
                ' back, and DBNull when the value is NULL.
                Return Cmd.ExecuteScalar
            Finally
                Kaldir(Cmd, Degerler)
            End Try
        End Function

        Function Yaz(Cmd As SqlCommand, Sql As String, ParamArray Degerler() As Object) As Integer
            Ekle(Cmd, Sql, Degerler)
            Try
                Return Cmd.ExecuteNonQuery
            Finally
                Kaldir(Cmd, Degerler)
            End Try
        End Function

        ''' <summary>Copies the columns of a row into the same-named properties of a model.</summary>
        Sub Doldur(Model As Object, Row As System.Data.DataRow)
            For Each p In Model.GetType.GetProperties
                ' Columns.Contains ignores case, so a column SAHA1 also fills Saha1. A NULL keeps
                ' the property's initial value, and CTypeDynamic throws when the value cannot
                ' become the property's type.
                If p.CanWrite AndAlso Row.Table.Columns.Contains(p.Name) AndAlso Not IsDBNull(Row(p.Name)) Then
                    p.SetValue(Model, CTypeDynamic(Row(p.Name), p.PropertyType))
                End If
            Next
        End Sub

        Private Sub Ekle(Cmd As SqlCommand, Sql As String, Degerler() As Object)
            Cmd.CommandText = Sql
            For i = 0 To Degerler.Length - 1
                Dim d = Degerler(i)
                ' Dates before 1900-01-01, such as an unset Date, are sent as 1900-01-01, the same
                ' floor Convert.DateToSting uses.
                If TypeOf d Is Date AndAlso CDate(d) < #1/1/1900# Then d = #1/1/1900#
                ' Nothing is sent as an empty string. Each name follows the value's position, so
                ' @E1 is the second argument.
                Cmd.Parameters.AddWithValue("@E" & i, If(d, ""))
            Next
        End Sub

        Private Sub Kaldir(Cmd As SqlCommand, Degerler() As Object)
            For i = 0 To Degerler.Length - 1
                ' Only the names this call added are removed, so other parameters on the command
                ' stay.
                If Cmd.Parameters.Contains("@E" & i) Then Cmd.Parameters.RemoveAt("@E" & i)
            Next
        End Sub

    End Module

End Namespace
