' Stand-in for DevExpress XtraGrid GridView for this program: drives the GridControl's DataGridView (columns, row handles,
' cell values, in-cell editors, footer, auto-filter row, events, layout).
Imports System.Globalization
Imports System.Xml
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Drawing
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)
    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Handled As Boolean
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
    End Class

    Public MustInherit Class GridOptionsBase
        Friend V As GridView
        Protected Sub D()
            If V IsNot Nothing Then V.Uygula()
        End Sub
    End Class

    Public Class GridOptionsBehavior
        Inherits GridOptionsBase
        Private _ed As Boolean = True, _ro As Boolean, _add As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowIncrementalSearch As Boolean
        Public Property Editable As Boolean
            Get
                Return _ed
            End Get
            Set(value As Boolean)
                _ed = value : D()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _ro
            End Get
            Set(value As Boolean)
                _ro = value : D()
            End Set
        End Property
        Public Property AllowAddRows As DefaultBoolean
            Get
                Return _add
            End Get
            Set(value As DefaultBoolean)
                _add = value : D()
            End Set
        End Property
    End Class

    Public Class GridOptionsCustomization
        Inherits GridOptionsBase
        Private _sort As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean
            Get
                Return _sort
            End Get
            Set(value As Boolean)
                _sort = value : D()
            End Set
        End Property
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
    End Class

    Public Class GridOptionsSelection
        Inherits GridOptionsBase
        Private _multi As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property MultiSelect As Boolean
            Get
                Return _multi
            End Get
            Set(value As Boolean)
                _multi = value : D()
            End Set
        End Property
    End Class

    Public Class GridOptionsView
        Inherits GridOptionsBase
        Private _auto As Boolean = True, _filter As Boolean, _footer As Boolean, _ind As Boolean = True
        Private _even As Boolean, _odd As Boolean, _yeni As NewItemRowPosition
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property RowAutoHeight As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ColumnAutoWidth As Boolean
            Get
                Return _auto
            End Get
            Set(value As Boolean)
                _auto = value : D()
            End Set
        End Property
        Public Property ShowAutoFilterRow As Boolean
            Get
                Return _filter
            End Get
            Set(value As Boolean)
                _filter = value : D()
            End Set
        End Property
        Public Property ShowFooter As Boolean
            Get
                Return _footer
            End Get
            Set(value As Boolean)
                _footer = value : D()
            End Set
        End Property
        Public Property ShowIndicator As Boolean
            Get
                Return _ind
            End Get
            Set(value As Boolean)
                _ind = value : D()
            End Set
        End Property
        Public Property EnableAppearanceEvenRow As Boolean
            Get
                Return _even
            End Get
            Set(value As Boolean)
                _even = value : D()
            End Set
        End Property
        Public Property EnableAppearanceOddRow As Boolean
            Get
                Return _odd
            End Get
            Set(value As Boolean)
                _odd = value : D()
            End Set
        End Property
        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _yeni
            End Get
            Set(value As NewItemRowPosition)
                _yeni = value : D()
            End Set
        End Property
    End Class

    Partial Public Class GridView
        Inherits ColumnView

        Private _gc As GridControl, g As DXGrid
        Friend dv As DataView
        Private kuruluyor As Boolean, sonSayi As Integer = -1, sonOdak As Integer = -2, sonSatir As DataRow
        Private _odakKolon As GridColumn, _ind As Integer = -1, _colH As Integer, _rowH As Integer
        Private ed As BaseEdit, edSatir As Integer, edKolon As GridColumn, edYaz As Boolean, edDegisti As Boolean
        Private ReadOnly kutular As New List(Of TextBox)
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property CustomizationFormBounds As Rectangle

        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event FocusedRowObjectChanged As FocusedRowObjectChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event RowCountChanged As EventHandler
        Public Event ColumnPositionChanged As EventHandler
        Public Event ColumnWidthChanged As ColumnEventHandler
        Public Event RowIndicatorCustomDraw As RowIndicatorCustomDrawEventHandler
        Public Event ShownEditor As EventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            OptionsBehavior.V = Me : OptionsCustomization.V = Me : OptionsSelection.V = Me : OptionsView.V = Me
        End Sub

        Public Property GridControl As GridControl
            Get
                Return _gc
            End Get
            Set(value As GridControl)
                _gc = value
            End Set
        End Property

        Public Property IndicatorWidth As Integer
            Get
                Return _ind
            End Get
            Set(value As Integer)
                _ind = value : Uygula()
            End Set
        End Property

        Public Property ColumnPanelRowHeight As Integer
            Get
                Return _colH
            End Get
            Set(value As Integer)
                _colH = value : Uygula()
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return _rowH
            End Get
            Set(value As Integer)
                _rowH = value : Uygula()
            End Set
        End Property

        Public Overrides Sub EndInit()
            MyBase.EndInit()
            Kur() : Uygula()
        End Sub

        ' ---- binding and columns ----

        Friend Sub Bagla(gc As GridControl)
            If g Is Nothing Then
                _gc = gc : g = gc.Izgara
                AddHandler g.CellFormatting, AddressOf Bicim
                AddHandler g.CurrentCellChanged, Sub(s, e) OdakKontrol()
                AddHandler g.CellClick, AddressOf Tiklandi
                AddHandler g.ColumnWidthChanged, AddressOf GenislikDegisti
                AddHandler g.ColumnDisplayIndexChanged, AddressOf SiraDegisti
                AddHandler g.Scroll, AddressOf Kaydirildi
                AddHandler g.SizeChanged, Sub(s, e) Yerlestir()
                AddHandler g.RowPostPaint, AddressOf Gosterge
                AddHandler gc.Alt.Paint, AddressOf AltCiz
            End If
            If gc IsNot _gc OrElse gc.MainView IsNot Me Then Return
            Kapat(False)
            If dv IsNot Nothing Then RemoveHandler dv.ListChanged, AddressOf ListeDegisti
            Dim ds = gc.DataSource
            dv = If(TypeOf ds Is DataView, CType(ds, DataView), If(TypeOf ds Is DataTable, CType(ds, DataTable).DefaultView, Nothing))
            If dv IsNot Nothing Then
                AddHandler dv.ListChanged, AddressOf ListeDegisti
                If Columns.Count = 0 Then
                    Dim i = 0
                    For Each c As DataColumn In dv.Table.Columns
                        Columns.Add(New GridColumn With {.FieldName = c.ColumnName, .Caption = c.ColumnName, .VisibleIndex = i})
                        i += 1
                    Next
                End If
            End If
            g.DataSource = Nothing
            Kur()
            g.DataSource = dv
            Uygula()
            FiltreUygula()
            SayiKontrol() : OdakKontrol()
        End Sub

        Private Sub Kaydirildi(sender As Object, e As ScrollEventArgs)
            Kapat(True) : Yerlestir()
        End Sub

        ' Rebuilds the DataGridView columns from Columns.
        Friend Sub Kur()
            If g Is Nothing OrElse Baslatiliyor Then Return
            Kapat(False)
            kuruluyor = True
            g.Columns.Clear()
            For Each c In Columns
                Dim tip = If(dv IsNot Nothing AndAlso dv.Table.Columns.Contains(c.FieldName), dv.Table.Columns(c.FieldName).DataType, GetType(String))
                Dim dc As DataGridViewColumn
                If tip Is GetType(Boolean) OrElse TypeOf c.ColumnEdit Is RepositoryItemCheckEdit Then dc = New DataGridViewCheckBoxColumn Else dc = New DataGridViewTextBoxColumn
                dc.DataPropertyName = c.FieldName : dc.Tag = c : dc.MinimumWidth = 5
                c.Kolon = dc : g.Columns.Add(dc)
            Next
            kuruluyor = False
            Sutunlar()
        End Sub

        ' Applies caption, width, visibility and order of every column.
        Friend Sub Sutunlar()
            If g Is Nothing OrElse kuruluyor OrElse Baslatiliyor Then Return
            kuruluyor = True
            Dim sira = VisibleColumns
            For Each c In Columns
                If c.Kolon Is Nothing OrElse c.Kolon.DataGridView Is Nothing Then Continue For
                c.Kolon.HeaderText = c.Baslik : c.Kolon.Visible = c.Visible
                If OptionsView.ColumnAutoWidth Then c.Kolon.FillWeight = Math.Max(c.Width, 1) Else c.Kolon.Width = Math.Max(c.Width, 5)
                c.Kolon.SortMode = If(OptionsCustomization.AllowSort, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            Next
            g.Sirala(sira.Concat(Columns.Where(Function(c) Not c.Visible)).Select(Function(c) c.Kolon).Where(Function(k) k IsNot Nothing AndAlso k.DataGridView Is g))
            kuruluyor = False
            FiltreKur()
            _gc.Alt.Invalidate()
        End Sub

        ' Applies the options to the DataGridView.
        Friend Sub Uygula()
            If g Is Nothing OrElse Baslatiliyor Then Return
            g.SelectionMode = If(Duzenlenebilir, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            g.MultiSelect = OptionsSelection.MultiSelect
            g.RowHeadersVisible = OptionsView.ShowIndicator
            If _ind > 0 Then g.RowHeadersWidth = Math.Max(_ind, 4)
            g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            If _colH > 0 Then g.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing : g.ColumnHeadersHeight = _colH
            If _rowH > 0 Then g.RowTemplate.Height = _rowH
            Dim h = Appearance.HeaderPanel, r = Appearance.Row, ev = Appearance.EvenRow
            If h.Options.UseFont AndAlso h.Font IsNot Nothing Then g.ColumnHeadersDefaultCellStyle.Font = h.Font
            If h.Options.UseForeColor Then g.ColumnHeadersDefaultCellStyle.ForeColor = h.ForeColor
            If r.Options.UseFont AndAlso r.Font IsNot Nothing Then g.DefaultCellStyle.Font = r.Font
            If r.Options.UseForeColor Then g.DefaultCellStyle.ForeColor = r.ForeColor
            If r.Options.UseBackColor Then g.DefaultCellStyle.BackColor = r.BackColor
            If OptionsView.EnableAppearanceEvenRow AndAlso ev.Options.UseBackColor Then g.AlternatingRowsDefaultCellStyle.BackColor = ev.BackColor
            _gc.Alt.Visible = OptionsView.ShowFooter
            _gc.Filtre.Visible = OptionsView.ShowAutoFilterRow
            Sutunlar()
        End Sub

        Private ReadOnly Property Duzenlenebilir As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Private ReadOnly Property YeniSatirVar As Boolean
            Get
                Return Duzenlenebilir AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso OptionsBehavior.AllowAddRows <> DefaultBoolean.False
            End Get
        End Property

        Public ReadOnly Property VisibleColumns As IList(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).Select(Function(c, i) New With {c, i}).
                    OrderBy(Function(x) x.c.VisibleIndex).ThenBy(Function(x) x.i).Select(Function(x) x.c).ToList().AsReadOnly()
            End Get
        End Property

        Private Function Kolon(index As Integer) As GridColumn
            If g Is Nothing OrElse index < 0 OrElse index >= g.Columns.Count Then Return Nothing
            Return TryCast(g.Columns(index).Tag, GridColumn)
        End Function

        Private Function KolonBul(fieldName As String) As GridColumn
            Return If(Columns(fieldName), New GridColumn With {.FieldName = fieldName})
        End Function

        Private Sub GenislikDegisti(sender As Object, e As DataGridViewColumnEventArgs)
            Dim c = TryCast(e.Column.Tag, GridColumn)
            If kuruluyor OrElse c Is Nothing Then Return
            c.GenislikAl(e.Column.Width)
            Yerlestir()
            RaiseEvent ColumnWidthChanged(Me, New ColumnEventArgs(c))
        End Sub

        Private Sub SiraDegisti(sender As Object, e As DataGridViewColumnEventArgs)
            If kuruluyor Then Return
            For Each dc As DataGridViewColumn In g.Columns
                Dim c = TryCast(dc.Tag, GridColumn)
                If c IsNot Nothing AndAlso c.Visible Then c.Yerlestir(True, dc.DisplayIndex, c.Width)
            Next
            Yerlestir()
            RaiseEvent ColumnPositionChanged(Me, EventArgs.Empty)
        End Sub

        ' Each visible column as wide as its caption and the widest of its displayed cell texts.
        Public Sub BestFitColumns()
            If g Is Nothing Then Return
            Dim baslikYazi = If(g.ColumnHeadersDefaultCellStyle.Font, g.Font), hucreYazi = If(g.DefaultCellStyle.Font, g.Font)
            For Each c In VisibleColumns
                Dim w = TextRenderer.MeasureText(c.Baslik, baslikYazi).Width
                For i = 0 To RowCount - 1
                    w = Math.Max(w, TextRenderer.MeasureText(Metin(c, GetRowCellValue(i, c)), hucreYazi).Width)
                Next
                c.GenislikAl(w + 12)
            Next
            Sutunlar()
        End Sub

        Public Sub RefreshData()
            ' DevExpress RefreshData reloads the rows from the data source. This version only
            ' repaints the DataGridView and the footer panel.
            If g IsNot Nothing Then g.Refresh() : _gc.Alt.Invalidate()
        End Sub

        ' ---- rows and cells ----

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(dv Is Nothing, 0, dv.Count)
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                ' With no current cell this returns -1, whereas DevExpress gives
                ' GridControl.InvalidRowHandle when no row is focused.
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return -1
                Dim r = g.CurrentCell.RowIndex
                Return If(r >= RowCount, GridControl.NewItemRowHandle, r)
            End Get
            Set(value As Integer)
                If g Is Nothing Then Return
                Kapat(True)
                If value < 0 OrElse value >= g.Rows.Count Then
                    g.CurrentCell = Nothing
                Else
                    Dim c = If(g.CurrentCell IsNot Nothing, g.CurrentCell.ColumnIndex, IlkSutun())
                    If c >= 0 Then g.CurrentCell = g(c, value)
                End If
                OdakKontrol()
            End Set
        End Property

        Private Function IlkSutun() As Integer
            Dim c = If(_odakKolon IsNot Nothing AndAlso _odakKolon.Visible, _odakKolon, VisibleColumns.FirstOrDefault())
            Return If(c Is Nothing OrElse c.Kolon Is Nothing, -1, c.Kolon.Index)
        End Function

        Public Property FocusedColumn As GridColumn
            Get
                If g IsNot Nothing AndAlso g.CurrentCell IsNot Nothing Then Return Kolon(g.CurrentCell.ColumnIndex)
                Return If(_odakKolon, VisibleColumns.FirstOrDefault())
            End Get
            Set(value As GridColumn)
                _odakKolon = value
                If g Is Nothing OrElse value Is Nothing OrElse value.Kolon Is Nothing OrElse Not value.Visible OrElse g.CurrentCell Is Nothing Then Return
                Kapat(True)
                g.CurrentCell = g(value.Kolon.Index, g.CurrentCell.RowIndex)
            End Set
        End Property

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveNext()
            If FocusedRowHandle < RowCount - 1 Then FocusedRowHandle += 1
        End Sub

        Public Sub Focus()
            If g IsNot Nothing Then g.Focus()
        End Sub

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return Nothing
            Return dv(rowHandle).Row
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim r = GetDataRow(rowHandle)
            If r Is Nothing OrElse fieldName Is Nothing OrElse Not r.Table.Columns.Contains(fieldName) Then Return Nothing
            Return r(fieldName)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return If(column Is Nothing, Nothing, GetRowCellValue(rowHandle, column.FieldName))
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            SetRowCellValue(rowHandle, KolonBul(fieldName), value)
        End Sub

        ' Writes the cell and raises CellValueChanged, as a user's edit does.
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If rowHandle = GridControl.NewItemRowHandle Then AddNewRow() : rowHandle = FocusedRowHandle
            Dim r = GetDataRow(rowHandle)
            If r Is Nothing OrElse column Is Nothing OrElse Not r.Table.Columns.Contains(column.FieldName) Then Return
            Dim x = Donustur(r.Table.Columns(column.FieldName), value)
            r(column.FieldName) = x
            If ed IsNot Nothing AndAlso edSatir = rowHandle AndAlso edKolon Is column Then
                edYaz = True : ed.EditValue = If(IsDBNull(x), Nothing, x) : edYaz = False
            End If
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, x))
        End Sub

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(FocusedRowHandle, fieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(column As GridColumn, value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Private Shared Function Donustur(dc As DataColumn, value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            If dc.DataType Is GetType(String) OrElse dc.DataType.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso CStr(value).Trim = "" Then Return DBNull.Value
            Try
                Return Convert.ChangeType(value, dc.DataType, CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return value
            End Try
        End Function

        ' Appends a committed blank row to the data source and focuses it.
        Public Sub AddNewRow()
            ' This differs from DevExpress. There, AddNewRow leaves the new row uncommitted under
            ' GridControl.NewItemRowHandle until UpdateCurrentRow is called or focus leaves it.
            ' Here the blank row is added to the table at once, and focus moves to its position in
            ' the view.
            If dv Is Nothing Then Return
            Kapat(True)
            Dim r = dv.Table.NewRow()
            dv.Table.Rows.Add(r)
            For i = dv.Count - 1 To 0 Step -1
                If dv(i).Row Is r Then FocusedRowHandle = i : Exit For
            Next
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return
            Kapat(False)
            dv(rowHandle).Delete()
        End Sub

        Private Sub ListeDegisti(sender As Object, e As ComponentModel.ListChangedEventArgs)
            If _gc IsNot Nothing Then _gc.Alt.Invalidate()
            SayiKontrol()
        End Sub

        Private Sub SayiKontrol()
            If RowCount = sonSayi Then Return
            sonSayi = RowCount
            RaiseEvent RowCountChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OdakKontrol()
            Dim h = FocusedRowHandle
            If h <> sonOdak Then
                Dim p = sonOdak : sonOdak = h
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(p, h))
            End If
            Dim r = GetDataRow(h)
            If r IsNot sonSatir Then
                sonSatir = r
                RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(h, r))
            End If
        End Sub

        ' ---- display ----

        Friend Function Metin(c As GridColumn, v As Object) As String
            Dim t As String
            Try
                If TypeOf c.ColumnEdit Is RepositoryItemLookUpEdit Then
                    t = c.ColumnEdit.GetDisplayText(v)
                ElseIf v Is Nothing OrElse IsDBNull(v) Then
                    t = ""
                ElseIf c.DisplayFormat.FormatType <> FormatType.None AndAlso c.DisplayFormat.FormatString <> "" Then
                    t = c.DisplayFormat.GetDisplayText(v)
                ElseIf c.ColumnEdit IsNot Nothing Then
                    t = c.ColumnEdit.GetDisplayText(v)
                ElseIf TypeOf v Is Date Then
                    t = CDate(v).ToString(If(CDate(v).TimeOfDay = TimeSpan.Zero, "d", "g"))
                Else
                    t = Convert.ToString(v)
                End If
            Catch ex As Exception
                t = Convert.ToString(v)
            End Try
            Dim a As New CustomColumnDisplayTextEventArgs(c, v, t)
            RaiseEvent CustomColumnDisplayText(Me, a)
            Return a.DisplayText
        End Function

        Private Sub Bicim(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim c = Kolon(e.ColumnIndex)
            If e.RowIndex < 0 OrElse c Is Nothing OrElse TypeOf c.Kolon Is DataGridViewCheckBoxColumn Then Return
            e.Value = Metin(c, e.Value) : e.FormattingApplied = True
            Dim al = c.AppearanceCell.TextOptions.HAlignment
            If al = HorzAlignment.Default AndAlso TypeOf c.ColumnEdit IsNot RepositoryItemLookUpEdit AndAlso dv IsNot Nothing AndAlso dv.Table.Columns.Contains(c.FieldName) AndAlso
                Array.IndexOf({GetType(Decimal), GetType(Double), GetType(Integer), GetType(Long), GetType(Short), GetType(Single)}, dv.Table.Columns(c.FieldName).DataType) >= 0 Then al = HorzAlignment.Far
            If al = HorzAlignment.Far Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            If al = HorzAlignment.Center Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End Sub

        Private Sub Gosterge(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            If Not g.RowHeadersVisible OrElse e.RowIndex >= RowCount Then Return
            Dim a As New RowIndicatorCustomDrawEventArgs(e.RowIndex)
            RaiseEvent RowIndicatorCustomDraw(Me, a)
            ' After the event, only Info.DisplayText is read; Appearance and Handled are ignored.
            ' In DevExpress, setting Handled to True suppresses the default indicator painting.
            If a.Info.DisplayText <> "" Then
                TextRenderer.DrawText(e.Graphics, a.Info.DisplayText, g.Font, New Rectangle(e.RowBounds.X, e.RowBounds.Y, g.RowHeadersWidth - 2, e.RowBounds.Height),
                                      SystemColors.ControlText, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        ' Left edge and width of a column on screen (DataGridView client coordinates).
        Private Function SutunAlan(c As GridColumn) As Rectangle
            Dim x = If(g.RowHeadersVisible, g.RowHeadersWidth, 0) - g.Kaydirma()
            For Each dc In g.Gorunenler()
                If dc Is c.Kolon Then Return New Rectangle(x, 0, dc.Width, 0)
                x += dc.Width
            Next
            Return Rectangle.Empty
        End Function

        Friend Function OzetDegeri(s As GridSummaryItem, c As GridColumn) As Object
            If dv Is Nothing Then Return 0
            If s.SummaryType = SummaryItemType.Count Then Return RowCount
            Dim f = If(String.IsNullOrEmpty(s.FieldName), c.FieldName, s.FieldName)
            If Not dv.Table.Columns.Contains(f) Then Return 0
            Dim t As Decimal = 0, n = 0, mn As Decimal? = Nothing, mx As Decimal? = Nothing
            For Each r As DataRowView In dv
                Dim v = r(f)
                If IsDBNull(v) OrElse Not IsNumeric(v) Then Continue For
                Dim d = CDec(v) : t += d : n += 1
                If mn Is Nothing OrElse d < mn Then mn = d
                If mx Is Nothing OrElse d > mx Then mx = d
            Next
            Select Case s.SummaryType
                Case SummaryItemType.Average : Return If(n = 0, 0D, t / n)
                Case SummaryItemType.Min : Return If(mn, 0D)
                Case SummaryItemType.Max : Return If(mx, 0D)
            End Select
            Return t
        End Function

        Friend Function OzetMetni(c As GridColumn) As String
            Dim s = c.Summary.FirstOrDefault(Function(x) x.SummaryType <> SummaryItemType.None)
            If s Is Nothing Then Return ""
            Return String.Format(If(String.IsNullOrEmpty(s.DisplayFormat), "{0}", s.DisplayFormat), OzetDegeri(s, c))
        End Function

        Private Sub AltCiz(sender As Object, e As PaintEventArgs)
            e.Graphics.Clear(SystemColors.Control)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, _gc.Alt.Width, 0)
            If g Is Nothing Then Return
            For Each c In VisibleColumns
                Dim t = OzetMetni(c)
                If t = "" Then Continue For
                Dim a = SutunAlan(c)
                TextRenderer.DrawText(e.Graphics, t, g.Font, New Rectangle(a.X + 2, 1, a.Width - 6, _gc.Alt.Height - 2), SystemColors.ControlText,
                                      TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        ' ---- auto-filter row ----

        Private Sub FiltreKur()
            If _gc Is Nothing Then Return
            Dim eski = kutular.ToDictionary(Function(k) CType(k.Tag, GridColumn), Function(k) k.Text)
            _gc.Filtre.Controls.Clear() : kutular.Clear()
            If Not OptionsView.ShowAutoFilterRow Then Return
            For Each c In VisibleColumns
                Dim k As New TextBox With {.Tag = c, .BorderStyle = BorderStyle.FixedSingle}
                Dim t As String = Nothing
                If eski.TryGetValue(c, t) Then k.Text = t
                AddHandler k.TextChanged, Sub(s, e) FiltreUygula()
                kutular.Add(k) : _gc.Filtre.Controls.Add(k)
            Next
            Yerlestir()
        End Sub

        Private Sub Yerlestir()
            If g Is Nothing Then Return
            For Each k In kutular
                Dim a = SutunAlan(CType(k.Tag, GridColumn))
                k.SetBounds(a.X, 0, Math.Max(a.Width, 1), _gc.Filtre.Height)
            Next
            _gc.Alt.Invalidate()
        End Sub

        Private Sub FiltreUygula()
            If dv Is Nothing Then Return
            Dim parca As New List(Of String)
            For Each k In kutular
                Dim f = CType(k.Tag, GridColumn).FieldName
                If k.Text.Trim = "" OrElse Not dv.Table.Columns.Contains(f) Then Continue For
                Dim t = k.Text.Trim.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                parca.Add(String.Format("Convert([{0}], 'System.String') LIKE '%{1}%'", f.Replace("]", "\]"), t))
            Next
            Dim filtre = String.Join(" AND ", parca)
            If dv.RowFilter <> filtre Then dv.RowFilter = filtre
            OdakKontrol()
        End Sub

        Public Sub ClearColumnsFilter()
            For Each k In kutular
                k.Text = ""
            Next
            If dv IsNot Nothing AndAlso dv.RowFilter <> "" Then dv.RowFilter = "" : OdakKontrol()
        End Sub

        ''' <summary>
        ''' The body is empty, so nothing is cleared. In DevExpress this clears the find panel's
        ''' search text and the filter built from it.
        ''' </summary>
        Public Sub ClearFindFilter()
        End Sub

        ' ---- in-cell editors (a BaseEdit laid over the cell) ----

        Public ReadOnly Property ActiveEditor As BaseEdit
            Get
                Return ed
            End Get
        End Property

        Private Sub Tiklandi(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then ShowEditor()
        End Sub

        Public Sub ShowEditor()
            If g Is Nothing OrElse Not Duzenlenebilir OrElse g.CurrentCell Is Nothing Then Return
            Dim c = Kolon(g.CurrentCell.ColumnIndex)
            If c Is Nothing OrElse Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly Then Return
            If c.ColumnEdit IsNot Nothing AndAlso c.ColumnEdit.ReadOnly Then Return
            Kapat(True)
            Dim r = g.CurrentCell.RowIndex
            If TypeOf c.Kolon Is DataGridViewCheckBoxColumn Then
                Dim v = GetRowCellValue(r, c)
                SetRowCellValue(r, c, Not (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)))
                Return
            End If
            Dim yeni As BaseEdit = If(c.ColumnEdit IsNot Nothing, c.ColumnEdit.CreateEditor(), New TextEdit())
            Dim deger = GetRowCellValue(r, c)
            If IsDBNull(deger) Then deger = Nothing
            If c.ColumnEdit Is Nothing AndAlso TypeOf deger Is Date Then deger = Metin(c, deger)
            edYaz = True : yeni.EditValue = deger : edYaz = False : edDegisti = False
            g.CurrentCell = g(c.Kolon.Index, r)
            yeni.Bounds = g.GetCellDisplayRectangle(c.Kolon.Index, r, False)
            ed = yeni : edSatir = r : edKolon = c
            g.Controls.Add(yeni)
            AddHandler yeni.KeyDown, AddressOf EditorTus
            AddHandler yeni.Leave, AddressOf EditorAyrildi
            AddHandler yeni.EditValueChanged, AddressOf EditorDegisti
            Dim o As Object = yeni
            o.Focus()
            RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        Public Sub CloseEditor()
            Kapat(True)
        End Sub

        Public Sub HideEditor()
            Kapat(False)
        End Sub

        Private Sub Kapat(kaydet As Boolean)
            Dim e = ed
            If e Is Nothing Then Return
            ed = Nothing
            RemoveHandler e.KeyDown, AddressOf EditorTus
            RemoveHandler e.Leave, AddressOf EditorAyrildi
            RemoveHandler e.EditValueChanged, AddressOf EditorDegisti
            Dim odakta = e.ContainsFocus
            If kaydet AndAlso edDegisti Then Yaz(edSatir, edKolon, e.EditValue)
            g.Controls.Remove(e)
            If odakta Then g.Focus()
            If g.IsHandleCreated Then g.BeginInvoke(New Action(AddressOf e.Dispose)) Else e.Dispose()
        End Sub

        ' Posts the value the user typed when it differs from the cell's; a value that the column can't hold is
        ' refused and the cell keeps its own.
        Private Sub Yaz(r As Integer, c As GridColumn, v As Object)
            If dv Is Nothing OrElse Not dv.Table.Columns.Contains(c.FieldName) Then Return
            Dim dc = dv.Table.Columns(c.FieldName), yeni = Donustur(dc, v)
            If Not IsDBNull(yeni) AndAlso dc.DataType IsNot GetType(String) AndAlso Not dc.DataType.IsInstanceOfType(yeni) Then Return
            If r >= RowCount Then
                If v Is Nothing OrElse Convert.ToString(v) = "" Then Return
                SetRowCellValue(GridControl.NewItemRowHandle, c, yeni) : Return
            End If
            Dim dr = GetDataRow(r)
            If dr Is Nothing OrElse Object.Equals(yeni, dr(c.FieldName)) Then Return
            SetRowCellValue(r, c, yeni)
        End Sub

        Private Sub EditorDegisti(sender As Object, e As EventArgs)
            If Not edYaz Then edDegisti = True
        End Sub

        Private Sub EditorAyrildi(sender As Object, e As EventArgs)
            Kapat(True)
        End Sub

        Private Sub EditorTus(sender As Object, e As KeyEventArgs)
            _gc.EditorTus(e)
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Escape : Kapat(False)
                Case Keys.Enter : Kapat(True) : If OptionsNavigation.EnterMoveNextColumn Then Ilerle()
                Case Keys.Tab : Kapat(True) : Ilerle()
                Case Keys.Up, Keys.Down
                    If TypeOf sender Is LookUpEdit Then Return
                    Kapat(True) : Tus(e.KeyCode)
                Case Else : Return
            End Select
            e.Handled = True : e.SuppressKeyPress = True
        End Sub

        Private Sub Ilerle()
            Dim sira = VisibleColumns, c = FocusedColumn, h = FocusedRowHandle
            Dim i = sira.IndexOf(c)
            If i >= 0 AndAlso i < sira.Count - 1 Then FocusedColumn = sira(i + 1) : Return
            If sira.Count = 0 Then Return
            If h >= RowCount - 1 AndAlso YeniSatirVar Then AddNewRow() Else If h >= 0 AndAlso h < RowCount - 1 Then FocusedRowHandle = h + 1 Else Return
            FocusedColumn = sira(0)
        End Sub

        ' Grid-level keys (no editor open). True when handled.
        Friend Function Tus(k As Keys) As Boolean
            Select Case k
                Case Keys.F2 : ShowEditor() : Return ed IsNot Nothing
                Case Keys.Enter
                    If Not Duzenlenebilir Then Return True
                    If OptionsNavigation.EnterMoveNextColumn Then Ilerle() Else ShowEditor()
                    Return True
                Case Keys.Tab
                    If Duzenlenebilir Then Ilerle() : Return True
                Case Keys.Down
                    If YeniSatirVar AndAlso FocusedRowHandle = RowCount - 1 Then AddNewRow() : Return True
                Case Keys.Up
                    If FocusedRowHandle > 0 Then FocusedRowHandle -= 1
                    Return True
            End Select
            If k = Keys.Down AndAlso FocusedRowHandle >= 0 AndAlso FocusedRowHandle < RowCount - 1 Then FocusedRowHandle += 1 : Return True
            Return False
        End Function

        Friend Function Harf(ch As Char) As Boolean
            If Char.IsControl(ch) OrElse Not Duzenlenebilir Then Return False
            ShowEditor()
            Dim t = TryCast(ed, TextEdit)
            If t Is Nothing Then Return ed IsNot Nothing
            t.Text = ch.ToString()
            Dim b = t.Controls.OfType(Of TextBox)().FirstOrDefault()
            If b IsNot Nothing Then b.SelectionStart = b.TextLength
            Return True
        End Function

        ' ---- column chooser ----

        Public Sub ShowCustomization()
            If _gc Is Nothing Then Return
            Dim f As New Form With {.Text = "Sütun Seçimi", .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False,
                                    .StartPosition = FormStartPosition.CenterParent, .Size = New Size(260, 380)}
            If CustomizationFormBounds.Width > 0 Then f.StartPosition = FormStartPosition.Manual : f.Bounds = CustomizationFormBounds
            ' DevExpress's customization form lists hidden columns, which the user drags onto the
            ' header. This version instead shows a checked list of every column whose
            ' ShowInCustomizationForm is set and toggles Visible on check.
            Dim l As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .IntegralHeight = False}
            Dim liste = Columns.Where(Function(c) c.OptionsColumn.ShowInCustomizationForm).ToList()
            For Each c In liste
                l.Items.Add(c.Baslik, c.Visible)
            Next
            AddHandler l.ItemCheck, Sub(s, e) liste(e.Index).Visible = (e.NewValue = CheckState.Checked)
            f.Controls.Add(l)
            f.Show(_gc.FindForm())
        End Sub

        Public Sub ColumnsCustomization()
            ShowCustomization()
        End Sub

        ' ---- layout ----

        Public Sub SaveLayoutToXml(xmlFile As String)
            ' The XML holds only name, field, visibility, visible index and width for each column,
            ' in this file's own format. DevExpress's layout XML has a different structure and
            ' also stores settings such as sorting and filtering.
            Dim d As New XmlDocument
            Dim kok = d.AppendChild(d.CreateElement("Layout"))
            For Each c In Columns
                Dim x = d.CreateElement("Column")
                x.SetAttribute("Name", c.Name) : x.SetAttribute("FieldName", c.FieldName)
                x.SetAttribute("Visible", c.Visible.ToString()) : x.SetAttribute("VisibleIndex", c.VisibleIndex.ToString(CultureInfo.InvariantCulture))
                x.SetAttribute("Width", c.Width.ToString(CultureInfo.InvariantCulture))
                kok.AppendChild(x)
            Next
            d.Save(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(xmlFile As String)
            Dim d As New XmlDocument
            d.Load(xmlFile)
            For Each x As XmlElement In d.SelectNodes("/Layout/Column")
                Dim ad = x.GetAttribute("Name"), alan = x.GetAttribute("FieldName")
                Dim c = If(ad <> "", Columns.FirstOrDefault(Function(k) k.Name = ad), Nothing)
                If c Is Nothing Then c = Columns(alan)
                If c Is Nothing Then Continue For
                c.Yerlestir(Boolean.Parse(x.GetAttribute("Visible")), Integer.Parse(x.GetAttribute("VisibleIndex"), CultureInfo.InvariantCulture),
                            Integer.Parse(x.GetAttribute("Width"), CultureInfo.InvariantCulture))
            Next
            Sutunlar()
        End Sub
    End Class
End Namespace
