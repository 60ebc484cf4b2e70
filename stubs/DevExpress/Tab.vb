' Stand-in for DevExpress.XtraTab for this program (replaces the DevExpress WinForms library), built on TabControl.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
    End Class

    Public Class XtraTabPageImageOptions
        Public Property Image As Image
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        ''' <summary>
        ''' Header appearance and the tab image are kept but never drawn in this stub, unlike
        ''' DevExpress, which paints them.
        ''' </summary>
        Public ReadOnly Property Appearance As New PageAppearance
        Public ReadOnly Property ImageOptions As New XtraTabPageImageOptions
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _onceki As XtraTabPage
        Public ReadOnly Property AppearancePage As New PageAppearance
        ''' <summary>
        ''' This is only stored, so tab headers always show here; in DevExpress,
        ''' DefaultBoolean.False hides them.
        ''' </summary>
        Public Property ShowTabHeader As DefaultBoolean = DefaultBoolean.Default
        Public Event SelectedPageChanged As TabPageChangedEventHandler

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
                Kontrol()
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Kontrol()
        End Sub

        Private Sub Kontrol()
            Dim yeni = SelectedTabPage
            If yeni Is _onceki Then Return
            Dim eski = _onceki
            _onceki = yeni
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(eski, yeni))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _onceki = SelectedTabPage
        End Sub
    End Class

End Namespace
