' Stand-in for DevExpress.XtraBars.Ribbon for this program (replaces the DevExpress WinForms library): a tab per page, a ToolStrip of its groups.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        Office2013
        Office2019
        OfficeUniversal
    End Enum

    Public Enum SearchItemPosition
        None
        Caption
        PageHeader
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonOptionsPageCategories
        Public Property ShowCaptions As Boolean = True
    End Class

    Public Class RibbonPageGroupItemLinkCollection
        Inherits List(Of LinkPersistInfo)

        Public Overloads Sub Add(item As BarItem)
            Add(New LinkPersistInfo(item))
        End Sub

        Public Overloads Sub Add(item As BarItem, beginGroup As Boolean)
            Add(New LinkPersistInfo(item, beginGroup))
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property ItemLinks As New RibbonPageGroupItemLinkCollection
    End Class

    Public Class RibbonPageGroupCollection
        Inherits List(Of RibbonPageGroup)
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Groups As New RibbonPageGroupCollection
    End Class

    Public Class RibbonPageCollection
        Inherits List(Of RibbonPage)
    End Class

    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property Pages As New RibbonPageCollection
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public ReadOnly Property OptionsPageCategories As New RibbonOptionsPageCategories
        Public Property MaxItemId As Integer
        Public Property AllowMdiChildButtons As Boolean = True
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property ApplicationButtonText As String = ""
        ''' <summary>
        ''' RibbonStyle and the various Show... and Allow... options are only stored in this stub
        ''' and change nothing on screen, while in DevExpress they change the ribbon's look and
        ''' layout.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property SearchItemPosition As SearchItemPosition
        Public Property ShowApplicationButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowDisplayOptionsMenuButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowExpandCollapseButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowPageHeadersInFormCaption As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowQatLocationSelector As Boolean = True
        Public Property ShowToolbarCustomizeItem As Boolean = True

        Public Sub New()
            Dock = DockStyle.Top
            Height = 89
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Tabs are built once, from the pages present at this moment, and are never rebuilt. Pages
        ''' or links added later therefore don't appear in this stub, while the DevExpress ribbon
        ''' shows pages as they are added.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Controls.Count > 0 Then Return
            Dim tab As New TabControl With {.Dock = DockStyle.Fill}
            For Each p In Pages
                Dim sayfa As New TabPage(p.Text) With {.Name = p.Name}
                Dim serit As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Fill}
                For Each g In p.Groups
                    If serit.Items.Count > 0 Then serit.Items.Add(New ToolStripSeparator)
                    LinkPersistInfo.Doldur(serit.Items, g.ItemLinks, False)
                Next
                For Each ti As ToolStripItem In serit.Items
                    ti.TextImageRelation = TextImageRelation.ImageAboveText
                Next
                sayfa.Controls.Add(serit)
                tab.TabPages.Add(sayfa)
            Next
            Controls.Add(tab)
        End Sub
    End Class

    Public Class RibbonForm
        Inherits XtraEditors.XtraForm

        Private _ribbon As RibbonControl

        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                If value IsNot Nothing Then KisayolKaynaklari.Add(value.Items)
            End Set
        End Property
    End Class

End Namespace
