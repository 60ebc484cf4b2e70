' Stand-in for DevExpress.Utils, DevExpress.LookAndFeel and DevExpress.Data for this program (replaces the DevExpress WinForms library).
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        BarItemLink
        Cursor
        [Object]
    End Enum

    Public Enum GroupStyle
        [Default]
        Light
        Title
        Card
        Inherited
    End Enum

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        ''' <summary>
        ''' Setting a color or font here leaves the matching Options.Use... flag unchanged, while
        ''' DevExpress turns that flag on when the property is assigned.
        ''' </summary>
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class StateAppearances
        Public ReadOnly Property Normal As New AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Bicimle(value, FormatString)
        End Function

        Friend Shared Function Bicimle(value As Object, fmt As String) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If String.IsNullOrEmpty(fmt) OrElse TypeOf value Is String Then Return value.ToString
            Try
                If fmt.Contains("{0") Then Return String.Format(fmt, value)
                If TypeOf value Is IFormattable Then Return CType(value, IFormattable).ToString(fmt, Nothing)
            Catch ex As FormatException
            End Try
            Return value.ToString
        End Function
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
    End Class

    Public Class ToolTipItemCollection
        Inherits List(Of ToolTipItem)
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection

        Friend Function Metin() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text.Replace("<b>", "").Replace("</b>", "")))
        End Function
    End Class

End Namespace

Namespace DevExpress.LookAndFeel
    Public Class DXSkinColors
        Public Class ForeColors
            ''' <summary>
            ''' This is always red in this stub; in DevExpress the critical fore color comes from
            ''' the active skin.
            ''' </summary>
            Public Shared ReadOnly Property Critical As Color = Color.Red
        End Class
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.Data.Mask
    Public Class NumericMaskManager
    End Class

    Public Class DateTimeMaskManager
    End Class
End Namespace

Namespace DevExpress.Data.Mask.Internal
    Public Class MaskSettings(Of T)
        Friend ReadOnly Degerler As New Dictionary(Of String, Object)
        Friend Event Degisti As EventHandler

        Public Sub [Set](key As String, value As Object)
            Degerler(key) = value
            RaiseEvent Degisti(Me, EventArgs.Empty)
        End Sub

        Friend ReadOnly Property Maske As String
            Get
                Dim v As Object = Nothing
                If Degerler.TryGetValue("mask", v) AndAlso v IsNot Nothing Then Return v.ToString
                Return ""
            End Get
        End Property
    End Class
End Namespace
