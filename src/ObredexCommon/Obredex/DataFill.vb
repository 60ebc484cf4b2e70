Imports System.Data.SqlClient

Namespace Obredex.Data
    Public NotInheritable Class DataFill
        ''' <summary>Runs the command's SELECT (CommandText set by the caller) and shows its rows in the grid.</summary>
        Public Shared Sub View(cmd As SqlCommand, grid As DevExpress.XtraGrid.GridControl)
            Dim Dt As New Editors.DataTable
            Using Adp As New SqlDataAdapter(cmd)
                Adp.Fill(Dt)
            End Using
            grid.DataSource = Dt
        End Sub
    End Class
End Namespace

Namespace Obredex.Data.CariList
    Friend Class Yer
    End Class
End Namespace

Namespace Obredex.Data.Create
    Friend Class Yer
    End Class
End Namespace
