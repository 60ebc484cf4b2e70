Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>Layout and data helpers shared by the customer and ledger forms.</summary>
Public Module Yerlesim

    ''' <summary>Adds a caption and a text box at a column/row of the panel and returns the box.</summary>
    Public Function Alan(Panel As Control, Baslik As String, Sutun As Integer, Satir As Integer, Optional Kutu As TextEdit = Nothing, Optional Genislik As Integer = 180) As TextEdit
        ' Cells are 330 wide and 28 high from a 10,10 origin. Column 1, row 2 gives x 340 and y
        ' 66: the caption goes at 340,69 and the box at 450,66.
        Dim x = 10 + Sutun * 330, y = 10 + Satir * 28
        ' Callers may pass their own editor; otherwise a plain TextEdit is made.
        If Kutu Is Nothing Then Kutu = New TextEdit
        Panel.Controls.Add(New LabelControl With {.Text = Baslik, .Location = New Point(x, y + 3)})
        Kutu.Location = New Point(x + 110, y)
        Kutu.Width = Genislik
        Panel.Controls.Add(Kutu)
        Return Kutu
    End Function

    Public Sub Kolon(View As GridView, FieldName As String, Caption As String, Width As Integer, Optional Bicim As String = "")
        Dim Col As New GridColumn With {.FieldName = FieldName, .Caption = Caption, .Visible = True, .VisibleIndex = View.Columns.Count, .Width = Width}
        If Bicim <> "" Then
            ' A format starting with lowercase "n" (such as "n2") is numeric; any other, such as
            ' "dd.MM.yyyy", is treated as a date format.
            Col.DisplayFormat.FormatType = If(Bicim.StartsWith("n"), DevExpress.Utils.FormatType.Numeric, DevExpress.Utils.FormatType.DateTime)
            Col.DisplayFormat.FormatString = Bicim
        End If
        View.Columns.AddRange(New GridColumn() {Col})
    End Sub

    ''' <summary>Runs a SELECT on a new connection; parameters come as name, value pairs.</summary>
    Public Function Getir(Sql As String, ParamArray Prm() As Object) As DataTable
        Using Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
            Dim Cmd As New SqlCommand(Sql, Baglan)
            ' Prm holds name, value pairs. The loop stops at Length-2, so a trailing name without
            ' a value is skipped: {"@A", 1, "@B"} adds only @A.
            For i = 0 To Prm.Length - 2 Step 2
                Cmd.Parameters.AddWithValue(CStr(Prm(i)), Prm(i + 1))
            Next
            Dim Dt As New DataTable
            Dim Da As New SqlDataAdapter(Cmd)
            ' Fill opens and closes the connection itself; the Using disposes it after the table
            ' is returned.
            Da.Fill(Dt)
            Return Dt
        End Using
    End Function

    ''' <summary>Runs the statements in one transaction with the same parameters.</summary>
    Public Sub Yaz(Sqls As String(), ParamArray Prm() As Object)
        Using Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
            Baglan.Open()
            Dim Tran = Baglan.BeginTransaction
            Try
                Dim Cmd As New SqlCommand("", Baglan, Tran)
                ' One parameter set is shared by every statement, so each name must mean the same
                ' value in all of them.
                For i = 0 To Prm.Length - 2 Step 2
                    Cmd.Parameters.AddWithValue(CStr(Prm(i)), Prm(i + 1))
                Next
                For Each Sorgu As String In Sqls
                    Cmd.CommandText = Sorgu
                    Cmd.ExecuteNonQuery()
                Next
                ' Commits only if every statement ran. Any failure rolls back all of them and the
                ' original exception is thrown again to the caller.
                Tran.Commit()
            Catch
                Tran.Rollback()
                Throw
            End Try
        End Using
    End Sub

End Module
