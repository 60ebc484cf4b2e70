' Stand-in for DevExpress XtraGrid columns and summaries for this program (replaces the DevExpress WinForms grid).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class GridSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType : Me.FieldName = fieldName : Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridColumn
        Inherits Component
        Private _vis As Boolean, _vi As Integer = -1, _w As Integer = 75, _cap As String = ""
        Friend View As GridView
        Friend Kolon As DataGridViewColumn
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property GroupFormat As New FormatInfo
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection

        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem With {.FieldName = FieldName})
                Return TryCast(Summary(0), GridColumnSummaryItem)
            End Get
        End Property

        Public Property Caption As String
            Get
                Return _cap
            End Get
            Set(value As String)
                _cap = value : Yenile()
            End Set
        End Property

        Friend ReadOnly Property Baslik As String
            Get
                ' An empty caption shows the field name exactly as it stands; DevExpress splits
                ' such a name into words for the header.
                Return If(String.IsNullOrEmpty(_cap), FieldName, _cap)
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _vis
            End Get
            Set(value As Boolean)
                If value = _vis Then Return
                _vis = value
                If Not value Then
                    _vi = -1
                Else
                    _vi = If(View Is Nothing, 0, View.Columns.Where(Function(c) c.Visible AndAlso c IsNot Me).Select(Function(c) c._vi + 1).DefaultIfEmpty(0).Max())
                End If
                Yenile()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _vi
            End Get
            Set(value As Integer)
                _vi = value : _vis = value >= 0 : Yenile()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _w
            End Get
            Set(value As Integer)
                _w = value : Yenile()
            End Set
        End Property

        Friend Sub GenislikAl(w As Integer)
            _w = w
        End Sub

        Friend Sub Yerlestir(vis As Boolean, vi As Integer, w As Integer)
            _vis = vis : _vi = If(vis, vi, -1) : _w = w
        End Sub

        Private Sub Yenile()
            If View IsNot Nothing Then View.Sutunlar()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly v As GridView
        Friend Sub New(view As GridView)
            v = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                c.View = v : Items.Add(c)
            Next
            v.Kur()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = v : MyBase.InsertItem(index, item) : v.Kur()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing : MyBase.RemoveItem(index) : v.Kur()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : v.Kur()
        End Sub
    End Class
End Namespace
