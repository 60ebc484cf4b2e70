Imports System.Globalization
Imports System.Reflection

Namespace Obredex
    ''' <summary>Conversions between screen text (current culture, tr-TR) and the values sent to SQL Server.</summary>
    Public Class Convert
        Private Shared ReadOnly Bos As New Date(1900, 1, 1)

        ''' <summary>Date as SQL Server takes it in any language: yyyyMMdd. An unset date (before 1900) is 1900-01-01.</summary>
        Public Function DateToSting(d As Date) As String
            If d < Bos Then d = Bos
            Return d.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Amount with a dot and no grouping: 1234.5</summary>
        Public Function DecimalToSting(d As Decimal) As String
            Return d.ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Empty, Nothing, DBNull or text that is not a number give 0.</summary>
        Public Function StringToInteger(s As Object) As Integer
            Return CInt(Math.Truncate(StringToDecimal(s)))
        End Function

        Public Function StringToDecimal(s As Object) As Decimal
            If s Is Nothing OrElse IsDBNull(s) Then Return 0
            If TypeOf s Is Decimal OrElse TypeOf s Is Integer OrElse TypeOf s Is Double Then Return CDec(s)
            Dim d As Decimal
            If Decimal.TryParse(s.ToString.Trim, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return d
            Return 0
        End Function

        ''' <summary>A Date, or text in the current culture (15.01.2024); empty or invalid gives 1900-01-01.</summary>
        Public Function StringToDate(s As Object) As Date
            If s Is Nothing OrElse IsDBNull(s) Then Return Bos
            If TypeOf s Is Date Then Return CDate(s)
            Dim d As Date
            If Date.TryParse(s.ToString.Trim, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Bos
        End Function

        ''' <summary>One row per enum value: ID (Integer) and NAME (the member's Aciklama, or its name).</summary>
        Public Function EnumToDatatable(t As Type) As Editors.DataTable
            Dim Dt As New Editors.DataTable
            Dt.Columns.Add("ID", GetType(Integer))
            Dt.Columns.Add("NAME", GetType(String))
            For Each f In t.GetFields(BindingFlags.Public Or BindingFlags.Static)
                Dim Id As Integer = CInt(f.GetValue(Nothing))
                If Dt.Select("ID=" & Id).Length > 0 Then Continue For
                Dim A = f.GetCustomAttribute(Of EnumDescription.AciklamaAttribute)()
                Dt.Rows.Add(Id, If(A Is Nothing, f.Name.Replace("_", " "), A.Metin))
            Next
            Return Dt
        End Function

        ''' <summary>Turkish letters to their plain Latin form (Ç→C, ğ→g, İ→I, ı→i, ...); other characters, spaces included, stay.</summary>
        Public Function OzelKarakterToString(s As String) As String
            If s Is Nothing Then Return ""
            Dim Tr = "ÇçĞğİıÖöŞşÜü", En = "CcGgIiOoSsUu"
            Dim Sb As New Text.StringBuilder(s)
            For i = 0 To Tr.Length - 1
                Sb.Replace(Tr(i), En(i))
            Next
            Return Sb.ToString
        End Function
    End Class
End Namespace
