Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Cash voucher type picker: the approved KASFISTIP rows of the cash voucher module (38).
''' </summary>
Public Class FrmKasaFisTipList

    Public Class IResult
        Public Property FisTipNo As Integer = 0
        Public Property FisTipKod As String = ""
        Public Property FisTipAciklama As String = ""
    End Class
    Public Result As New List(Of IResult)

    Dim Msg As New Messages(Islemler.ApplicationName)

    ''' <summary>
    ''' The form keeps its own connection, built from the shared command's connection string, and
    ''' holds it open only while the list loads.
    ''' </summary>
    Dim Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)

    Private Sub FrmKasaFisTipList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            ' Only approved types are listed, ordered by type number, and the grid binds to these
            ' three column names, which the double-click handler reads back.
            Dim Cmd As New SqlCommand("select KASFTNO,KASFTKOD,KASFTACIKLAMA from KASFISTIP 
                                WHERE KASFTMODUL=@Modul AND KASFTONAY=1 ORDER BY KASFTNO ASC", Baglan)
            Cmd.Parameters.AddWithValue("@Modul", 38)
            Dim dt As New System.Data.DataTable
            Dim da As New SqlDataAdapter(Cmd)
            da.Fill(dt)
            GridControl1.DataSource = dt
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle, meaning no focused data row, adds nothing and leaves the dialog
            ' open.
            If GridViewFisTip.FocusedRowHandle >= 0 Then
                ' Each confirmed pick appends one entry with trimmed code and description, and
                ' callers read the chosen type from Result.
                Result.Add(New IResult With {
                           .FisTipNo = CInt(GridViewFisTip.GetFocusedRowCellValue("KASFTNO")),
                           .FisTipKod = GridViewFisTip.GetFocusedRowCellValue("KASFTKOD").ToString.Trim,
                           .FisTipAciklama = GridViewFisTip.GetFocusedRowCellValue("KASFTACIKLAMA").ToString.Trim})
                ' Setting DialogResult on a modal form closes it and returns OK from ShowDialog.
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            ' Enter takes the same path as a double-click, while Escape closes without adding to
            ' Result.
            If e.KeyCode = Keys.Enter Then
                GridControl1_DoubleClick(sender, e)
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
