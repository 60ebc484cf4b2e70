' Declares the fields that hold a DevExpress form's components: bar buttons, a button editor, a
' standalone bar dock, panels, a group control, grid columns and a lookup repository item. Each is
' WithEvents, so other parts of this partial class can attach handlers with Handles clauses.
Imports DevExpress.XtraBars
Imports System.Windows.Forms.VisualStyles

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmKasaKarti
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnKaydetYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnIlk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtkaskod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' A standalone dock control lets a bar like Bar2 sit anywhere inside the form rather than only
    ''' along its edges.
    ''' </summary>
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnYeniHareket As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHareketDuzenle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYenile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor definition that grid columns use for in-place editing; it is
    ''' not a control placed on the form.
    ''' </summary>
    Friend WithEvents secGCFLAGMuh As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnYazdir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKasaDefteri As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Dim at class level makes this a Private field, and it starts as Nothing until assigned.
    ''' </summary>
    Dim modultipi As String  'sv1 yada sv2

End Class
