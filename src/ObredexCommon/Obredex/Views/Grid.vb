Imports DevExpress.XtraGrid.Views.Grid

Namespace Obredex.Views
    ''' <summary>Standard settings and row operations of a GridView bound to a DataTable.</summary>
    Public Class Grid
        Private ReadOnly View As GridView

        Public Sub New(view As GridView)
            Me.View = view
        End Sub

        ''' <summary>Read-only browse list: indicator width, and the auto-filter row when filtre is True.</summary>
        Public Sub ListeAyar(indicatorWidth As Integer, filtre As Boolean)
            View.IndicatorWidth = indicatorWidth
            View.OptionsBehavior.Editable = False
            View.OptionsBehavior.ReadOnly = True
            View.OptionsView.ShowGroupPanel = False
            View.OptionsView.ShowAutoFilterRow = filtre
        End Sub

        ''' <summary>Data-entry list: indicator width, footer totals, new rows at the bottom.</summary>
        Public Sub VeriListeAyar(indicatorWidth As Integer)
            View.IndicatorWidth = indicatorWidth
            View.OptionsView.ShowGroupPanel = False
            View.OptionsView.ShowAutoFilterRow = False
            View.OptionsView.ShowFooter = True
            View.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End Sub

        ''' <summary>Cells editable, Enter moves to the next cell, one row selected at a time.</summary>
        Public Sub EditSettings()
            View.OptionsBehavior.Editable = True
            View.OptionsBehavior.ReadOnly = False
            View.OptionsNavigation.EnterMoveNextColumn = True
            View.OptionsSelection.MultiSelect = False
        End Sub

        Public Sub UpRow()
            Degistir(View.FocusedRowHandle - 1)
        End Sub

        Public Sub DownRow()
            Degistir(View.FocusedRowHandle + 1)
        End Sub

        ''' <summary>Swaps the focused row's values with row h and focuses row h.</summary>
        Private Sub Degistir(h As Integer)
            View.CloseEditor()
            Dim f = View.FocusedRowHandle
            If f < 0 OrElse h < 0 OrElse h >= View.DataRowCount Then Exit Sub
            Dim A = View.GetDataRow(f), B = View.GetDataRow(h)
            Dim Degerler = A.ItemArray
            A.ItemArray = B.ItemArray
            B.ItemArray = Degerler
            View.RefreshData()
            View.FocusedRowHandle = h
        End Sub

        ''' <summary>Inserts a blank row above the focused row (at the end when no row is focused).</summary>
        Public Shared Sub ArayaSatir(view As GridView)
            view.CloseEditor()
            Dim f = view.FocusedRowHandle
            If f < 0 Then f = view.DataRowCount
            SatirAc(view, f)
            view.RefreshData()
            view.FocusedRowHandle = f
        End Sub

        ''' <summary>Inserts a copy of the focused row below it.</summary>
        Public Shared Sub CopyRow(view As GridView)
            view.CloseEditor()
            Dim f = view.FocusedRowHandle
            If f < 0 Then Exit Sub
            SatirAc(view, f + 1).ItemArray = view.GetDataRow(f).ItemArray
            view.RefreshData()
            view.FocusedRowHandle = f + 1
        End Sub

        ''' <summary>
        ''' Opens a blank row before the row of handle h (h = DataRowCount: at the end): a row is appended to the bound
        ''' table and the values from that row on move one row down, so rows keep their order in the view.
        ''' </summary>
        Private Shared Function SatirAc(view As GridView, h As Integer) As DataRow
            Dim Kaynak = view.GridControl.DataSource
            Dim Tablo As System.Data.DataTable = If(TypeOf Kaynak Is DataView, CType(Kaynak, DataView).Table, Kaynak)
            Dim Satirlar = Tablo.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).ToList
            Dim Pos = If(h < view.DataRowCount, Satirlar.IndexOf(view.GetDataRow(h)), Satirlar.Count)
            Dim Yeni = Tablo.NewRow
            Tablo.Rows.Add(Yeni)
            Satirlar.Add(Yeni)
            For i = Satirlar.Count - 1 To Pos + 1 Step -1
                Satirlar(i).ItemArray = Satirlar(i - 1).ItemArray
            Next
            Satirlar(Pos).ItemArray = Tablo.NewRow.ItemArray
            Return Satirlar(Pos)
        End Function
    End Class
End Namespace
