' Stand-in for DevExpress.XtraEditors.Repository for this program (replaces the DevExpress WinForms library).
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    Public Enum CalendarView
        [Default]
        Classic
        Vista
        TouchUI
        ClassicNew
    End Enum

    Public Enum ExportMode
        [Default]
        Value
        DisplayText
    End Enum

    Public Enum TimeEditStyle
        SpinButtons
        TouchUI
    End Enum

    ' Settings of an editor; the same object serves a standalone editor and the grid's in-cell editors (CreateEditor).
    Public MustInherit Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property ExportMode As ExportMode
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Event EditValueChanged As EventHandler
        Friend Event Degisti As EventHandler

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                Bildir()
            End Set
        End Property

        Protected Friend Sub Bildir()
            RaiseEvent Degisti(Me, EventArgs.Empty)
        End Sub

        Friend Sub DegerDegisti(editor As BaseEdit)
            RaiseEvent EditValueChanged(editor, EventArgs.Empty)
        End Sub

        Protected MustOverride Function YeniEditor() As BaseEdit

        Public Overridable Function CreateEditor() As BaseEdit
            Dim ed = YeniEditor()
            ed.OzellikAta(Me)
            Return ed
        End Function

        Public Overridable Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return FormatInfo.Bicimle(value, Bicim())
        End Function

        Friend Overridable Function Bicim() As String
            Return DisplayFormat.FormatString
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _maxLength As Integer
        Private _casing As CharacterCasing
        Public Property NullText As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public ReadOnly Property Mask As New Global.DevExpress.XtraEditors.Mask.MaskProperties
        Public ReadOnly Property MaskSettings As New Global.DevExpress.Data.Mask.Internal.MaskSettings(Of Global.DevExpress.XtraEditors.Mask.MaskType)

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                Bildir()
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value
                Bildir()
            End Set
        End Property

        Protected Overrides Function YeniEditor() As BaseEdit
            Return New TextEdit
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim t = MyBase.GetDisplayText(value)
            If TypeOf value Is String AndAlso SayisalMaske() Then
                Dim d As Decimal
                If Decimal.TryParse(t, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then t = d.ToString(Bicim())
            End If
            Return t
        End Function

        Friend Overrides Function Bicim() As String
            If DisplayFormat.FormatString <> "" Then Return DisplayFormat.FormatString
            If UseMaskAsDisplayFormat OrElse Mask.UseMaskAsDisplayFormat Then Return MaskSettings.Maske
            Return ""
        End Function

        Friend Function SayisalMaske() As Boolean
            Dim m = MaskSettings.Maske
            Return m.Length > 0 AndAlso "nNcCfF".Contains(m(0)) AndAlso m.Substring(1).All(AddressOf Char.IsDigit)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As EditorButtonCollection
        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            Buttons = New EditorButtonCollection(AddressOf Bildir)
        End Sub

        Friend Sub DugmeTiklandi(editor As BaseEdit, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(editor, e)
        End Sub

        Protected Overrides Function YeniEditor() As BaseEdit
            Return New ButtonEdit
        End Function
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemButtonEdit

        Protected Overrides Function YeniEditor() As BaseEdit
            Return New CalcEdit
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If TypeOf value Is String AndAlso Bicim() <> "" Then
                Dim d As Decimal
                If Decimal.TryParse(CStr(value), NumberStyles.Number, CultureInfo.CurrentCulture, d) Then value = d
            End If
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit

        Public Property TimeEditStyle As TimeEditStyle

        Protected Overrides Function YeniEditor() As BaseEdit
            ' This creates a plain TextEdit, so this stub gives time values no time editor, unlike
            ' DevExpress, whose RepositoryItemTimeEdit creates a TimeEdit.
            Return New TextEdit
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        ''' <summary>
        ''' These calendar options, MaxValue included, are only stored and nothing in this file
        ''' reads or enforces them, whereas DevExpress applies them to the editor and its dropdown
        ''' calendar.
        ''' </summary>
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property CalendarTimeEditing As DefaultBoolean = DefaultBoolean.Default
        Public Property CalendarView As CalendarView
        Public Property EditValueChangedDelay As Integer
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property MaxValue As Date
        Public Property ShowMonthHeaders As Boolean = True
        Public Property ShowMonthNavigationButtons As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowPopupShadow As Boolean = True
        Public Property ShowToday As Boolean = True
        Public Property ShowYearNavigationButtons As DefaultBoolean = DefaultBoolean.Default
        Public Property VistaDisplayMode As DefaultBoolean = DefaultBoolean.Default

        Protected Overrides Function YeniEditor() As BaseEdit
            Return New DateEdit
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            Dim d = Tarih(value)
            If d Is Nothing Then Return ""
            Return FormatInfo.Bicimle(d, Bicim())
        End Function

        Friend Overrides Function Bicim() As String
            Dim f = If(DisplayFormat.FormatString <> "", DisplayFormat.FormatString, MaskSettings.Maske)
            Return If(f = "", "d", f)
        End Function

        Friend Shared Function Tarih(value As Object) As Object
            If TypeOf value Is Date Then Return value
            Dim d As Date
            If TypeOf value Is String AndAlso Date.TryParse(CStr(value), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit

        Private _ds As Object
        Private _display As String = ""
        Private _valueMember As String = ""
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection

        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                Bildir()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _display
            End Get
            Set(value As String)
                _display = value
                Bildir()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = value
                Bildir()
            End Set
        End Property

        Protected Overrides Function YeniEditor() As BaseEdit
            Return New LookUpEdit
        End Function

        ''' <summary>
        ''' Only a DataTable or DataView is used as the lookup list in this stub, and any other
        ''' source counts as no list, whereas DevExpress lookups also accept other list sources such
        ''' as an IList.
        ''' </summary>
        Friend Function Satirlar() As DataView
            If TypeOf _ds Is DataTable Then Return CType(_ds, DataTable).DefaultView
            Return TryCast(_ds, DataView)
        End Function

        Friend Function Alan(r As DataRowView, ad As String) As Object
            If r.Row.Table.Columns.Contains(ad) Then Return r(ad)
            Return Nothing
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim dv = Satirlar()
            If dv Is Nothing Then Return value.ToString
            For Each r As DataRowView In dv
                If Convert.ToString(Alan(r, ValueMember)) = value.ToString Then Return Convert.ToString(Alan(r, DisplayMember))
            Next
            Return NullText
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private _caption As String = ""

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Bildir()
            End Set
        End Property

        Protected Overrides Function YeniEditor() As BaseEdit
            Return New CheckEdit
        End Function
    End Class

End Namespace
