' Stand-in for DevExpress.XtraBars for this program (replaces the DevExpress WinForms library): bars are ToolStrips, items ToolStrip items.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarItemCaptionAlignment
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        PaintStyle = 1
        Caption = 2
        Width = 4
        KeyTip = 8
    End Enum

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public ReadOnly Property Visible As Boolean = True
        Public ReadOnly Property PaintStyle As BarItemPaintStyle

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.PaintStyle = paintStyle
        End Sub

        ''' <summary>
        ''' In this stub the caption, width, key tip, most-recently-used flag and userDefines are
        ''' ignored, so the link always shows its item's own caption. In DevExpress, a caption given
        ''' here together with BarLinkUserDefines.Caption replaces the item's caption for this link.
        ''' </summary>
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, visible As Boolean,
                       mostRecentlyUsed As Boolean, width As Integer, keyTip As Object, paintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.BeginGroup = beginGroup
            Me.Visible = visible
            Me.PaintStyle = paintStyle
        End Sub

        Friend Shared Sub Doldur(hedef As ToolStripItemCollection, linkler As IEnumerable(Of LinkPersistInfo), menude As Boolean)
            For Each l In linkler
                If l.Item Is Nothing OrElse Not l.Visible Then Continue For
                If l.BeginGroup AndAlso hedef.Count > 0 Then hedef.Add(New ToolStripSeparator)
                ' The link's PaintStyle is kept but not applied, so toolbar buttons always show
                ' image and text. In DevExpress, the link's PaintStyle decides whether caption,
                ' image or both appear.
                hedef.Add(l.Item.AracOlustur(menude))
            Next
        End Sub
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    Public Class BarItems
        Inherits List(Of BarItem)
    End Class

    Public Class BarItem
        Inherits Component

        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility
        Friend ReadOnly Araclar As New List(Of ToolStripItem)
        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property ItemShortcut As BarShortcut
        Public Property SuperTip As SuperToolTip
        Public Property CategoryGuid As Guid
        Public Property CaptionAlignment As BarItemCaptionAlignment
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public ReadOnly Property ItemAppearance As New StateAppearances
        Public ReadOnly Property ItemInMenuAppearance As New StateAppearances
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Guncelle()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Guncelle()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                Guncelle()
            End Set
        End Property

        Public Sub PerformClick()
            If _enabled Then RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Friend Function KisayolMu(tus As Keys) As Boolean
            Return ItemShortcut IsNot Nothing AndAlso ItemShortcut.Key <> Keys.None AndAlso ItemShortcut.Key = tus AndAlso _enabled AndAlso _visibility <> BarItemVisibility.Never
        End Function

        Protected Overridable Function YeniArac(menude As Boolean) As ToolStripItem
            If menude Then Return New ToolStripMenuItem
            Return New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
        End Function

        Friend Function AracOlustur(menude As Boolean) As ToolStripItem
            Dim ti = YeniArac(menude)
            If Not TypeOf ti Is ToolStripLabel AndAlso Not TypeOf Me Is BarSubItem Then AddHandler ti.Click, Sub() PerformClick()
            If menude AndAlso TypeOf ti Is ToolStripMenuItem AndAlso ItemShortcut IsNot Nothing AndAlso ItemShortcut.Key <> Keys.None Then
                CType(ti, ToolStripMenuItem).ShortcutKeyDisplayString = New KeysConverter().ConvertToString(ItemShortcut.Key)
            End If
            Araclar.Add(ti)
            Guncelle()
            Return ti
        End Function

        Protected Overridable Function Resim(ti As ToolStripItem) As Image
            Return ImageOptions.Image
        End Function

        Private Sub Guncelle()
            For Each ti In Araclar
                ' With no caption and no image, the item shows its Name with "btn" removed (Name
                ' "btnSave" shows "Save"); DevExpress shows no text in that case.
                ti.Text = If(_caption = "" AndAlso Resim(ti) Is Nothing AndAlso Not TypeOf Me Is BarButtonGroup, Name.Replace("btn", ""), _caption)
                ti.Enabled = _enabled
                ' Only Never hides the item here, so OnlyInCustomizing items stay visible at run
                ' time; DevExpress shows them only during customization.
                ti.Available = _visibility <> BarItemVisibility.Never
                ti.Image = Resim(ti)
                If SuperTip IsNot Nothing Then ti.ToolTipText = SuperTip.Metin()
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem

        Protected Overrides Function YeniArac(menude As Boolean) As ToolStripItem
            Dim ti = MyBase.YeniArac(menude)
            If Not menude Then ti.TextImageRelation = TextImageRelation.ImageAboveText
            Return ti
        End Function

        Protected Overrides Function Resim(ti As ToolStripItem) As Image
            If TypeOf ti Is ToolStripMenuItem Then Return ImageOptions.Image
            Return If(ImageOptions.LargeImage, ImageOptions.Image)
        End Function
    End Class

    Public Class BarButtonGroup
        Inherits BarItem

        Protected Overrides Function YeniArac(menude As Boolean) As ToolStripItem
            Return New ToolStripLabel
        End Function
    End Class

    Public Class BarHeaderItem
        Inherits BarItem

        Protected Overrides Function YeniArac(menude As Boolean) As ToolStripItem
            Dim ti As New ToolStripLabel
            ti.Font = New Font(ti.Font, FontStyle.Bold)
            Return ti
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public Property AllowDrawArrow As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowNavigationHeader As DefaultBoolean = DefaultBoolean.Default
        Public Event ItemPress As ItemClickEventHandler

        Protected Overrides Function YeniArac(menude As Boolean) As ToolStripItem
            Dim ti As ToolStripDropDownItem
            If menude Then
                ti = New ToolStripMenuItem
            Else
                ti = New ToolStripDropDownButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
            End If
            LinkPersistInfo.Doldur(ti.DropDownItems, LinksPersistInfo, True)
            AddHandler ti.DropDownOpening, Sub() RaiseEvent ItemPress(Me, New ItemClickEventArgs(Me))
            Return ti
        End Function
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableCustomization As Boolean
        Public Property DrawBorder As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        ''' <summary>
        ''' These options are only stored: MultiLine and UseWholeRow do not change the ToolStrip. In
        ''' DevExpress, MultiLine wraps items onto more rows and UseWholeRow stretches the bar over
        ''' its whole row.
        ''' </summary>
        Public Property MultiLine As Boolean
        Public Property RotateWhenVertical As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Inherits Component

        Private _visible As Boolean = True
        Friend Serit As ToolStrip
        Friend Yer As BarDockControl
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatLocation As Point
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Serit IsNot Nothing Then Serit.Visible = value
                If Yer IsNot Nothing Then Yer.Duzenle()
            End Set
        End Property
    End Class

    Public Class Bars
        Inherits List(Of Bar)
    End Class

    Public Class BarDockControls
        Inherits List(Of BarDockControl)
    End Class

    ' A form edge (or, as StandaloneBarDockControl, any place) that holds the ToolStrips of its bars.
    Public Class BarDockControl
        Inherits Panel

        Friend ReadOnly Cubuklar As New List(Of Bar)
        Public Property Manager As BarManager

        Friend Sub Ekle(b As Bar)
            b.Yer = Me
            Cubuklar.Add(b)
            b.Serit.Dock = If(Dock = DockStyle.Left OrElse Dock = DockStyle.Right, DockStyle.Left, DockStyle.Top)
            b.Serit.Visible = b.Visible
            Controls.Add(b.Serit)
            b.Serit.BringToFront()
            Duzenle()
        End Sub

        Friend Sub Duzenle()
            Dim acik = Cubuklar.Where(Function(c) c.Visible)
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then
                Width = acik.Sum(Function(c) c.Serit.PreferredSize.Width)
            Else
                Height = acik.Sum(Function(c) c.Serit.Height)
            End If
        End Sub
    End Class

    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    ' Owns the bars and items of a form and shows them as ToolStrips once initialised (EndInit).
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private _form As Control
        Private _kuruldu As Boolean
        Public ReadOnly Property Bars As New Bars
        Public ReadOnly Property DockControls As New BarDockControls
        Public ReadOnly Property Items As New BarItems
        Public Property MainMenu As Bar
        Public Property MaxItemId As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                Dim xf = TryCast(value, XtraEditors.XtraForm)
                If xf IsNot Nothing Then xf.KisayolKaynaklari.Add(Items)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _kuruldu Then Return
            _kuruldu = True
            For Each b In Bars
                b.Serit = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Text = b.Text}
                LinkPersistInfo.Doldur(b.Serit.Items, b.LinksPersistInfo, False)
                Dim yer As BarDockControl = b.StandaloneBarDockControl
                If b.DockStyle <> BarDockStyle.Standalone OrElse yer Is Nothing Then
                    ' DockRow, DockCol and FloatLocation are not used: bars are placed in the
                    ' order of Bars, and a floating bar (BarDockStyle.None) is docked at the top
                    ' instead of floating at FloatLocation as in DevExpress.
                    Dim kenar = If(b.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, If(b.DockStyle = BarDockStyle.Left, DockStyle.Left, If(b.DockStyle = BarDockStyle.Right, DockStyle.Right, DockStyle.Top)))
                    yer = DockControls.FirstOrDefault(Function(d) d.Dock = kenar AndAlso Not TypeOf d Is StandaloneBarDockControl)
                End If
                If yer Is Nothing Then
                    yer = New BarDockControl With {.Dock = DockStyle.Top, .Manager = Me}
                    _form.Controls.Add(yer)
                End If
                yer.Ekle(b)
            Next
        End Sub
    End Class

End Namespace
