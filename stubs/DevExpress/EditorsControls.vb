' Stand-in for DevExpress.XtraEditors.Controls and .Mask for this program (replaces the DevExpress WinForms library).
Imports System.Collections.ObjectModel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    ' 0, 3 and 9 are no members: the designers write them as numbers (CType(9, ButtonPredefines)).
    Public Enum ButtonPredefines
        Glyph = 1
        Down = 2
        Up = 4
        Left
        Right
        Ellipsis
        Delete
        OK = 10
        Plus
        Minus
        Redo
        Undo
        Combo
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        Close
        DropDown
        Search
        Clear
        Separator
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class EditorButton
        Private _kind As ButtonPredefines
        Friend Koleksiyon As EditorButtonCollection
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageOptions As EditorButtonImageOptions
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipAnchor As ToolTipAnchor
        ''' <summary>
        ''' Appearance and its hovered, pressed and disabled forms are whatever the long constructor
        ''' was given, and the shorter constructors pass Nothing, so setting a property on them
        ''' throws; in DevExpress these objects always exist.
        ''' </summary>
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property AppearanceHovered As AppearanceObject
        Public ReadOnly Property AppearancePressed As AppearanceObject
        Public ReadOnly Property AppearanceDisabled As AppearanceObject

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.New(kind, "", -1, True, True, False, New EditorButtonImageOptions, Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing, Nothing, ToolTipAnchor.Default)
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As AppearanceObject,
                       appearanceHovered As AppearanceObject, appearancePressed As AppearanceObject, appearanceDisabled As AppearanceObject,
                       toolTip As String, tag As Object, superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            _kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.ImageOptions = If(imageOptions, New EditorButtonImageOptions)
            Me.Shortcut = shortcut
            Me.Appearance = appearance
            Me.AppearanceHovered = appearanceHovered
            Me.AppearancePressed = appearancePressed
            Me.AppearanceDisabled = appearanceDisabled
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
            Me.ToolTipAnchor = toolTipAnchor
        End Sub

        Public Property Kind As ButtonPredefines
            Get
                Return _kind
            End Get
            Set(value As ButtonPredefines)
                _kind = value
                If Koleksiyon IsNot Nothing Then Koleksiyon.Bildir()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Koleksiyon Is Nothing, -1, Koleksiyon.IndexOf(Me))
            End Get
        End Property

        Friend Function Yazi() As String
            If Caption <> "" Then Return Caption
            Select Case Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "▼"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "▲"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "✕"
                Case ButtonPredefines.Redo : Return "↻"
                Case ButtonPredefines.Undo : Return "↺"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return "►"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "◄"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "−"
                Case ButtonPredefines.OK : Return "✓"
                Case ButtonPredefines.Ellipsis : Return "…"
                Case Else : Return If(ImageOptions.Image Is Nothing, "…", "")
            End Select
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)

        Private ReadOnly _bildir As Action

        Friend Sub New(bildir As Action)
            _bildir = bildir
        End Sub

        Friend Sub Bildir()
            _bildir()
        End Sub

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            item.Koleksiyon = Me
            MyBase.InsertItem(index, item)
            Bildir()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Bildir()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property FormatType As FormatType
        Public Property FormatString As String
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property AllowSort As DefaultBoolean

        Public Sub New(fieldName As String, caption As String)
            Me.New(fieldName, caption, 20, FormatType.None, "", True, HorzAlignment.Default, Data.ColumnSortOrder.None, DefaultBoolean.Default)
        End Sub

        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean,
                       alignment As HorzAlignment, sortOrder As Data.ColumnSortOrder, allowSort As DefaultBoolean)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
            Me.SortOrder = sortOrder
            Me.AllowSort = allowSort
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits List(Of LookUpColumnInfo)
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
        DateTime
        RegEx
        Simple
    End Enum

    Public Class MaskProperties
        Public Property BeepOnError As Boolean
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace
