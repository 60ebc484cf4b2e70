Namespace Obredex.Editors
    ''' <summary>System.Data.DataTable whose rows can be reached as Dt(i).</summary>
    Public Class DataTable
        Inherits System.Data.DataTable

        Default Public ReadOnly Property Item(index As Integer) As DataRow
            Get
                Return Rows(index)
            End Get
        End Property
    End Class
End Namespace
