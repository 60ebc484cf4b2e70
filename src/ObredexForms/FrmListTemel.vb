Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Picker shared by the list forms: a search box over a grid. Enter or double-click on a row
''' hands it to Sec and closes with DialogResult OK.
''' </summary>
Public Class FrmListTemel
    Inherits XtraForm

    ''' <summary>
    ''' Every change of this text runs the query again.
    ''' </summary>
    Public WithEvents txtAra As New TextEdit
    Public WithEvents GridControl1 As New GridControl
    Public WithEvents GridView1 As New GridView
    Protected Msg As New Messages
    ''' <summary>SELECT with @Arama; Parametre adds the form's other parameters.</summary>
    Protected Sorgu As String = ""

    Public Sub New()
        Size = New Size(700, 480)
        StartPosition = FormStartPosition.CenterScreen
        txtAra.Dock = DockStyle.Top
        GridControl1.Dock = DockStyle.Fill
        GridControl1.MainView = GridView1
        GridView1.GridControl = GridControl1
        GridView1.OptionsBehavior.Editable = False
        Controls.Add(GridControl1)
        Controls.Add(txtAra)
    End Sub

    Protected Sub Kolon(FieldName As String, Caption As String, Width As Integer)
        ' VisibleIndex takes the current column count, so columns appear in the order Kolon is
        ' called.
        GridView1.Columns.AddRange(New GridColumn() {New GridColumn With {.FieldName = FieldName, .Caption = Caption,
            .Visible = True, .VisibleIndex = GridView1.Columns.Count, .Width = Width}})
    End Sub

    Protected Overridable Sub Parametre(cmd As SqlCommand)
    End Sub

    ''' <summary>
    ''' Gets the focused data row before the form closes with OK.
    ''' </summary>
    Protected Overridable Sub Sec(Dr As DataRow)
    End Sub

    Public Sub Liste()
        Try
            Using Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
                Baglan.Open()
                Dim cmd As New SqlCommand(Sorgu, Baglan)
                ' A "*" in the search box becomes the SQL wildcard: "AB*12" gives @Arama "AB%12",
                ' which inside LIKE '%' + @Arama + '%' matches any text holding "AB" followed
                ' later by "12".
                cmd.Parameters.AddWithValue("@Arama", txtAra.Text.Trim.Replace("*", "%"))
                Parametre(cmd)
                Dim tablo As New DataTable
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(tablo)
                ' A new table replaces the grid's data on every query.
                GridControl1.DataSource = tablo
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub Secim()
        Try
            ' A negative handle means no data row is focused, so nothing is picked and the form
            ' stays open.
            If GridView1.FocusedRowHandle < 0 Then Exit Sub
            Sec(GridView1.GetDataRow(GridView1.FocusedRowHandle))
            ' Closes a form shown with ShowDialog, and the caller then reads what Sec stored.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub FrmListTemel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Liste()
    End Sub

    Private Sub txtAra_EditValueChanged(sender As Object, e As EventArgs) Handles txtAra.EditValueChanged
        Liste()
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Secim()
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Secim()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Closing a modal form this way leaves DialogResult as Cancel, so nothing is picked.
            Close()
        End If
    End Sub

    Private Sub txtAra_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAra.KeyDown
        ' Down or PageDown moves focus from the search box into the grid; Enter picks the focused
        ' row without leaving the box.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageDown Then
            GridControl1.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Secim()
        End If
    End Sub
End Class
