' Stand-in for DevExpress XtraGrid (GridControl, view bases, event args) for this program, built on a DataGridView.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class ViewRepositoryCollection
        Inherits List(Of BaseView)
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const InvalidRowHandle As Integer = -2147483648
        Friend ReadOnly Izgara As DXGrid
        Friend ReadOnly Filtre As New Panel With {.Dock = DockStyle.Top, .Height = 22, .Visible = False}
        Friend ReadOnly Alt As New DXPanel With {.Dock = DockStyle.Bottom, .Height = 22, .Visible = False}
        Private _view As GridView, _ds As Object
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        ''' <summary>
        ''' Only stored; nothing in this stub reads it, while DevExpress uses it for the editors'
        ''' menus.
        ''' </summary>
        Public Property MenuManager As Object
        Public Event EditorKeyDown As KeyEventHandler

        Public Sub New()
            Izgara = New DXGrid(Me) With {.Dock = DockStyle.Fill}
            Controls.Add(Filtre) : Controls.Add(Alt) : Controls.Add(Izgara)
            Izgara.BringToFront()
            Size = New Size(400, 200)
        End Sub

        Public Property MainView As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                ' A view that is not a GridView becomes Nothing here, so MainView reads back
                ' Nothing; DevExpress accepts any BaseView, such as a card or layout view.
                _view = TryCast(value, GridView)
                If _view IsNot Nothing Then _view.Bagla(Me)
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                If _view IsNot Nothing Then _view.Bagla(Me)
            End Set
        End Property

        Public Shadows Function Focus() As Boolean
            Return Izgara.Focus()
        End Function

        Friend Sub TusBas(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Friend Sub EditorTus(e As KeyEventArgs)
            RaiseEvent EditorKeyDown(Me, e)
        End Sub

        Friend Sub CiftTik()
            OnDoubleClick(EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, and only EndInit binds the view; DevExpress holds off updates
        ''' between BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _view IsNot Nothing Then _view.Bagla(Me)
        End Sub
    End Class

    Friend Class DXPanel
        Inherits Panel
        Public Sub New()
            DoubleBuffered = True
        End Sub
    End Class

    ' The DataGridView inside a GridControl: it only displays; the view does editing through editors laid over the cells.
    Friend Class DXGrid
        Inherits DataGridView
        Private ReadOnly gc As GridControl
        Private atla As Keys = Keys.None

        Public Sub New(g As GridControl)
            gc = g : DoubleBuffered = True
            AutoGenerateColumns = False : [ReadOnly] = True
            AllowUserToAddRows = False : AllowUserToDeleteRows = False : AllowUserToResizeRows = False
            AllowUserToOrderColumns = True
            BackgroundColor = SystemColors.Window : BorderStyle = BorderStyle.None
            RowHeadersWidth = 30
            AddHandler HorizontalScrollBar.Scroll, AddressOf Kaydir
        End Sub

        ' Mono's grid draws from its first column (first_col_index, a display index), which it picks from the scroll
        ' value counting hidden columns too, so the last columns could not be reached: here it is the first visible
        ' column at or past the value.
        Private Shared ReadOnly IlkKolon As Reflection.FieldInfo = GetType(DataGridView).GetField("first_col_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

        Private Sub Kaydir(sender As Object, e As ScrollEventArgs)
            Dim sira = Gorunenler()
            If IlkKolon Is Nothing OrElse sira.Count = 0 Then Return
            Dim sol = 0, i = 0
            Do While i < sira.Count - 1 AndAlso sol < e.NewValue
                sol += sira(i).Width : i += 1
            Loop
            IlkYap(sira(i), e)
        End Sub

        ' Draws from this column and tells the scroll to the view (footer and filter boxes).
        Private Sub IlkYap(k As DataGridViewColumn, e As ScrollEventArgs)
            IlkKolon.SetValue(Me, k.DisplayIndex)
            Invalidate()
            OnScroll(e)
        End Sub

        ' How many of the visible columns (in display order) are scrolled off to the left.
        Private Function Ilk(sira As List(Of DataGridViewColumn)) As Integer
            Dim i = CInt(IlkKolon.GetValue(Me))
            Return sira.Where(Function(k) k.DisplayIndex < i).Count()
        End Function

        ' Width of the visible columns scrolled off to the left.
        Friend Function Kaydirma() As Integer
            If IlkKolon Is Nothing Then Return HorizontalScrollingOffset
            Dim sira = Gorunenler()
            Return sira.Take(Ilk(sira)).Sum(Function(k) k.Width)
        End Function

        ' The visible columns in display order.
        Friend Function Gorunenler() As List(Of DataGridViewColumn)
            Return Columns.Cast(Of DataGridViewColumn)().Where(Function(k) k.Visible).OrderBy(Function(k) k.DisplayIndex).ToList()
        End Function

        ' Puts the columns in this order. Mono's grid doesn't shift the others when one DisplayIndex is set, so each in
        ' turn is moved past all of them.
        Friend Sub Sirala(sira As IEnumerable(Of DataGridViewColumn))
            For Each k In sira
                k.DisplayIndex = Columns.Count
            Next
        End Sub

        ' Mono moves the current cell into view counting hidden columns too; here the first drawn column is set before it
        ' looks, so that the current column is in view.
        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            Dim sira = Gorunenler(), d = If(CurrentCell Is Nothing, -1, sira.IndexOf(Columns(CurrentCell.ColumnIndex)))
            If IlkKolon IsNot Nothing AndAlso d >= 0 Then
                Dim f = Ilk(sira)
                Dim alan = ClientSize.Width - If(RowHeadersVisible, RowHeadersWidth, 0) - If(VerticalScrollBar.Visible, VerticalScrollBar.Width, 0)
                Dim yeni = Math.Min(f, d)
                Do While yeni < d AndAlso sira.Skip(yeni).Take(d - yeni + 1).Sum(Function(k) k.Width) > alan
                    yeni += 1
                Loop
                If yeni <> f Then
                    Dim deger = Math.Min(sira.Take(yeni).Sum(Function(k) k.Width), HorizontalScrollBar.Maximum)
                    HorizontalScrollBar.Value = deger
                    IlkYap(sira(yeni), New ScrollEventArgs(ScrollEventType.EndScroll, deger, ScrollOrientation.HorizontalScroll))
                End If
            End If
            MyBase.OnCurrentCellChanged(e)
        End Sub

        Private ReadOnly Property V As GridView
            Get
                Return TryCast(gc.MainView, GridView)
            End Get
        End Property

        ' Keys reach the grid here or in OnKeyDown (Mono and .NET differ); KeyDown is raised once, before the grid acts.
        Protected Overrides Function ProcessDialogKey(k As Keys) As Boolean
            If V IsNot Nothing AndAlso V.ActiveEditor IsNot Nothing Then
                Select Case k And Keys.KeyCode
                    Case Keys.Enter, Keys.Escape, Keys.Tab, Keys.Up, Keys.Down : Return False
                End Select
                Return MyBase.ProcessDialogKey(k)
            End If
            Dim e As New KeyEventArgs(k)
            gc.TusBas(e)
            If e.Handled OrElse (V IsNot Nothing AndAlso V.Tus(k)) OrElse MyBase.ProcessDialogKey(k) Then atla = Keys.None : Return True
            atla = k
            Return False
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyData = atla Then atla = Keys.None : Return
            atla = Keys.None
            gc.TusBas(e)
            If e.Handled Then Return
            If V IsNot Nothing AndAlso V.Tus(e.KeyData) Then e.Handled = True : Return
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If V IsNot Nothing AndAlso V.Harf(e.KeyChar) Then e.Handled = True : Return
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            gc.CiftTik()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Drawing
    Public Class IndicatorObjectInfoArgs
        Public Property IsRowIndicator As Boolean = True
        Public Property DisplayText As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Friend Baslatiliyor As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Baslatiliyor = True
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            Baslatiliyor = False
        End Sub
    End Class

    Public MustInherit Class ColumnView
        Inherits BaseView
    End Class

    Public Class ColumnViewOptionsFind
        Public Property AllowFindPanel As Boolean = True
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
    End Class

    Public Delegate Sub ColumnEventHandler(sender As Object, e As ColumnEventArgs)
    Public Class ColumnEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public Sub New(column As GridColumn)
            Me.Column = column
        End Sub
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)
    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public Sub New(column As GridColumn, value As Object, displayText As String)
            Me.Column = column : Me.Value = value : Me.DisplayText = displayText
        End Sub
    End Class

    Public Delegate Sub FocusedRowObjectChangedEventHandler(sender As Object, e As FocusedRowObjectChangedEventArgs)
    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property FocusedRowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(focusedRowHandle As Integer, row As Object)
            Me.FocusedRowHandle = focusedRowHandle : Me.Row = row
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class
End Namespace
