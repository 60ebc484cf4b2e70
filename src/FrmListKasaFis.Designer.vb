<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListKasaFis
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListKasaFis))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.btnYeniKasaFisi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeciliKasayaYeniFis = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeniKasaKarti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDuzenle = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYenile = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKasFisYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnFisListesiDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFisListesi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secmodul = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secGCFLAGMuh1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKalemListesi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colKASHARTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARTIPI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKAYONC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHAROZELFIS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKAYNAK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARGCFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secGCFLAGMuh = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colKASHARKARREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMUHREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASKARSIKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASKARSIADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARSIRANO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARISTIPNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARISTIPKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMUHKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMUHADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHAREVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARDOVTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARDOVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMASMER = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFisListesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secmodul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secGCFLAGMuh1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKalemListesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secGCFLAGMuh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnYeniKasaFisi, Me.btnDuzenle, Me.btnYenile, Me.btnKasFisYazdir, Me.btnFisListesiDisaVer, Me.btnKapat, Me.BarSubItem1, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarSubItem2, Me.btnSeciliKasayaYeniFis, Me.btnYeniKasaKarti})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 13
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem2, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDuzenle, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYenile, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKasFisYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.AllowDrawArrow = DevExpress.Utils.DefaultBoolean.[True]
        Me.BarSubItem2.Caption = "Yeni"
        Me.BarSubItem2.Id = 10
        Me.BarSubItem2.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.BarSubItem2.ImageOptions.LargeImage = My.Resources.Resources.additem_32x32
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYeniKasaFisi, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSeciliKasayaYeniFis, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYeniKasaKarti, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'btnYeniKasaFisi
        '
        Me.btnYeniKasaFisi.Caption = "Yeni Kasa Fişi"
        Me.btnYeniKasaFisi.Id = 0
        Me.btnYeniKasaFisi.ImageOptions.Image = CType(resources.GetObject("btnYeniKasaFisi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniKasaFisi.ImageOptions.LargeImage = CType(resources.GetObject("btnYeniKasaFisi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeniKasaFisi.Name = "btnYeniKasaFisi"
        '
        'btnSeciliKasayaYeniFis
        '
        Me.btnSeciliKasayaYeniFis.Caption = "Seçili Kasaya Yeni Fiş"
        Me.btnSeciliKasayaYeniFis.Id = 11
        Me.btnSeciliKasayaYeniFis.ImageOptions.Image = My.Resources.Resources.additem_16x161
        Me.btnSeciliKasayaYeniFis.ImageOptions.LargeImage = My.Resources.Resources.additem_32x321
        Me.btnSeciliKasayaYeniFis.Name = "btnSeciliKasayaYeniFis"
        '
        'btnYeniKasaKarti
        '
        Me.btnYeniKasaKarti.Caption = "Yeni Kasa Kartı"
        Me.btnYeniKasaKarti.Id = 12
        Me.btnYeniKasaKarti.ImageOptions.Image = My.Resources.Resources.additem_16x162
        Me.btnYeniKasaKarti.ImageOptions.LargeImage = My.Resources.Resources.additem_32x322
        Me.btnYeniKasaKarti.Name = "btnYeniKasaKarti"
        '
        'btnDuzenle
        '
        Me.btnDuzenle.Caption = "Düzenle"
        Me.btnDuzenle.Id = 1
        Me.btnDuzenle.ImageOptions.Image = CType(resources.GetObject("btnDuzenle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDuzenle.ImageOptions.LargeImage = CType(resources.GetObject("btnDuzenle.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDuzenle.Name = "btnDuzenle"
        '
        'btnYenile
        '
        Me.btnYenile.Caption = "Yenile"
        Me.btnYenile.Id = 2
        Me.btnYenile.ImageOptions.Image = CType(resources.GetObject("btnYenile.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYenile.ImageOptions.LargeImage = CType(resources.GetObject("btnYenile.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYenile.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.btnYenile.Name = "btnYenile"
        '
        'btnKasFisYazdir
        '
        Me.btnKasFisYazdir.Caption = "Yazdır"
        Me.btnKasFisYazdir.Id = 3
        Me.btnKasFisYazdir.ImageOptions.Image = CType(resources.GetObject("btnKasFisYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKasFisYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnKasFisYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKasFisYazdir.Name = "btnKasFisYazdir"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.AllowDrawArrow = DevExpress.Utils.DefaultBoolean.[True]
        Me.BarSubItem1.Caption = "Dışa Ver"
        Me.BarSubItem1.Id = 6
        Me.BarSubItem1.ImageOptions.Image = CType(resources.GetObject("BarSubItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnFisListesiDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnFisListesiDisaVer
        '
        Me.btnFisListesiDisaVer.Caption = "Fiş Listesi Dışa Ver"
        Me.btnFisListesiDisaVer.Id = 4
        Me.btnFisListesiDisaVer.ImageOptions.Image = CType(resources.GetObject("btnFisListesiDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFisListesiDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnFisListesiDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnFisListesiDisaVer.Name = "btnFisListesiDisaVer"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Kalem Listesi Dışa Ver"
        Me.BarButtonItem1.Id = 7
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 5
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1468, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 718)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1468, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 694)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1468, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 694)
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 9
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.GridControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1468, 314)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Fiş Listesi"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 23)
        Me.GridControl1.MainView = Me.GridViewFisListesi
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secGCFLAGMuh1, Me.secKullanici, Me.secmodul})
        Me.GridControl1.Size = New System.Drawing.Size(1464, 289)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFisListesi})
        '
        'GridViewFisListesi
        '
        Me.GridViewFisListesi.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 8.75!, System.Drawing.FontStyle.Bold)
        Me.GridViewFisListesi.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Navy
        Me.GridViewFisListesi.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewFisListesi.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewFisListesi.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewFisListesi.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewFisListesi.ColumnPanelRowHeight = 35
        Me.GridViewFisListesi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn3, Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40})
        Me.GridViewFisListesi.CustomizationFormBounds = New System.Drawing.Rectangle(979, 7, 266, 393)
        Me.GridViewFisListesi.GridControl = Me.GridControl1
        Me.GridViewFisListesi.Name = "GridViewFisListesi"
        Me.GridViewFisListesi.OptionsBehavior.Editable = False
        Me.GridViewFisListesi.OptionsBehavior.ReadOnly = True
        Me.GridViewFisListesi.OptionsView.ColumnAutoWidth = False
        Me.GridViewFisListesi.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewFisListesi.OptionsView.ShowAutoFilterRow = True
        Me.GridViewFisListesi.OptionsView.ShowFooter = True
        Me.GridViewFisListesi.OptionsView.ShowGroupPanel = False
        Me.GridViewFisListesi.OptionsView.ShowIndicator = False
        Me.GridViewFisListesi.RowHeight = 25
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Fiş Tarihi"
        Me.GridColumn1.DisplayFormat.FormatString = "d"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn1.FieldName = "KASFISTAR"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "KASFISTAR", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Fiş Tipi"
        Me.GridColumn3.FieldName = "KASFTKOD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Fiş Açıklama"
        Me.GridColumn2.FieldName = "KASFTACIKLAMA"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 4
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Kasa Kodu"
        Me.GridColumn4.FieldName = "KASFISKASKOD"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 5
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Kasa Adı"
        Me.GridColumn5.FieldName = "KASFISKASADI"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 6
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Evrak No 1"
        Me.GridColumn6.FieldName = "KASFISEVRAKNO1"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 14
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Fiş Ref. No"
        Me.GridColumn7.FieldName = "KASFISREFNO"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 44
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Borç Toplamı"
        Me.GridColumn8.DisplayFormat.FormatString = "n2"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.FieldName = "KASFISBORCTOP"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASFISBORCTOP", "{0:n2}")})
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 9
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Alacak Toplamı"
        Me.GridColumn9.DisplayFormat.FormatString = "n2"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "KASFISALACAKTOP"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASFISALACAKTOP", "{0:n2}")})
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 10
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Döviz Borç Toplamı"
        Me.GridColumn10.DisplayFormat.FormatString = "n4"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "KASFISDOVBORCTOP"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASFISDOVBORCTOP", "{0:n4}")})
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 11
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Döviz Alacak Toplamı"
        Me.GridColumn11.DisplayFormat.FormatString = "n4"
        Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn11.FieldName = "KASFISDOVALACAKTOP"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASFISDOVALACAKTOP", "{0:n4}")})
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 12
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Kaynak"
        Me.GridColumn12.ColumnEdit = Me.secmodul
        Me.GridColumn12.FieldName = "KASFISKAYNAK"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        '
        'secmodul
        '
        Me.secmodul.AutoHeight = False
        Me.secmodul.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secmodul.Name = "secmodul"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Karşı Fiş Ref. No"
        Me.GridColumn13.FieldName = "KASFISKARREFNO"
        Me.GridColumn13.Name = "GridColumn13"
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "İşyeri Kodu"
        Me.GridColumn14.FieldName = "KASFISISYKOD"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 13
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Muh. Ref. No"
        Me.GridColumn15.FieldName = "KASFISMUHREFNO"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Width = 54
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Karşı Kasa Kodu"
        Me.GridColumn23.FieldName = "KASFISKASKARSIKOD"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 7
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Karşı Kasa Adı"
        Me.GridColumn24.FieldName = "KASFISKASKARSIADI"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 8
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Evrak No 2"
        Me.GridColumn25.FieldName = "KASFISEVRAKNO2"
        Me.GridColumn25.Name = "GridColumn25"
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Evrak No 3"
        Me.GridColumn26.FieldName = "KASFISEVRAKNO3"
        Me.GridColumn26.Name = "GridColumn26"
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Özel Kod 1"
        Me.GridColumn27.FieldName = "KASFISOZKOD1"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 15
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Özel Kod 2"
        Me.GridColumn28.FieldName = "KASFISOZKOD2"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 16
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Özel Kod 3"
        Me.GridColumn29.FieldName = "KASFISOZKOD3"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 17
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Açıklama 1"
        Me.GridColumn30.FieldName = "KASFISACIKLAMA1"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 18
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Açıklama 2"
        Me.GridColumn31.FieldName = "KASFISACIKLAMA2"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 19
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Açıklama 3"
        Me.GridColumn32.FieldName = "KASFISACIKLAMA3"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 20
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Maraf Merkezi"
        Me.GridColumn33.FieldName = "KASFISMASMER"
        Me.GridColumn33.Name = "GridColumn33"
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "Cari Ref. No"
        Me.GridColumn34.FieldName = "KASFISTOPCARREFNO"
        Me.GridColumn34.Name = "GridColumn34"
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Ekleyen"
        Me.GridColumn16.ColumnEdit = Me.secKullanici
        Me.GridColumn16.FieldName = "EKLEYEN"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 21
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Name = "secKullanici"
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Ekleme Tarihi"
        Me.GridColumn17.FieldName = "EKLEMETARIHI"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 22
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Güncelleyen"
        Me.GridColumn18.ColumnEdit = Me.secKullanici
        Me.GridColumn18.FieldName = "GUNCELLEYEN"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 23
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Güncelleme Tarihi"
        Me.GridColumn19.FieldName = "GUNCELLEMETARIHI"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 24
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Hazırlayan"
        Me.GridColumn20.ColumnEdit = Me.secKullanici
        Me.GridColumn20.FieldName = "KASFISHAZKOD"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Hazırlanma Tarihi"
        Me.GridColumn21.FieldName = "KASFISHAZTAR"
        Me.GridColumn21.Name = "GridColumn21"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Hazırlayan Notu"
        Me.GridColumn22.FieldName = "KASFISHAZNOT"
        Me.GridColumn22.Name = "GridColumn22"
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "Kontrol Eden"
        Me.GridColumn35.ColumnEdit = Me.secKullanici
        Me.GridColumn35.FieldName = "KASFISKONTKOD"
        Me.GridColumn35.Name = "GridColumn35"
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Kontrol Tarihi"
        Me.GridColumn36.FieldName = "KASFISKONTTAR"
        Me.GridColumn36.Name = "GridColumn36"
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "Kontrol Notu"
        Me.GridColumn37.FieldName = "KASFISKONTNOT"
        Me.GridColumn37.Name = "GridColumn37"
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Onaylayan"
        Me.GridColumn38.ColumnEdit = Me.secKullanici
        Me.GridColumn38.FieldName = "KASFISONAYKOD"
        Me.GridColumn38.Name = "GridColumn38"
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Onaylama Tarihi"
        Me.GridColumn39.FieldName = "KASFISONAYTAR"
        Me.GridColumn39.Name = "GridColumn39"
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Onaylayan Notu"
        Me.GridColumn40.FieldName = "KASFISONAYNOT"
        Me.GridColumn40.Name = "GridColumn40"
        '
        'secGCFLAGMuh1
        '
        Me.secGCFLAGMuh1.AutoHeight = False
        Me.secGCFLAGMuh1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secGCFLAGMuh1.Name = "secGCFLAGMuh1"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1468, 694)
        Me.SplitContainerControl1.SplitterPosition = 314
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.GridControl2)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1468, 370)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Kalem Bilgileri"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(2, 23)
        Me.GridControl2.MainView = Me.GridViewKalemListesi
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secGCFLAGMuh})
        Me.GridControl2.Size = New System.Drawing.Size(1464, 345)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKalemListesi})
        '
        'GridViewKalemListesi
        '
        Me.GridViewKalemListesi.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 8.75!, System.Drawing.FontStyle.Bold)
        Me.GridViewKalemListesi.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Navy
        Me.GridViewKalemListesi.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewKalemListesi.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewKalemListesi.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKalemListesi.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKalemListesi.ColumnPanelRowHeight = 30
        Me.GridViewKalemListesi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKASHARTAR, Me.colKASHARREFNO, Me.colKASHARTIPI, Me.colKASHARKAYONC, Me.colKASHAROZELFIS, Me.colKASHARKAYNAK, Me.colKASHARGCFLAG, Me.colKASHARKARREFNO, Me.colKASHARMUHREFNO, Me.colKASHARKASKOD, Me.colKASHARKASADI, Me.colKASHARKASKARSIKOD, Me.colKASHARKASKARSIADI, Me.colKASHARSIRANO, Me.colKASHARISTIPNO, Me.colKASHARISTIPKOD, Me.colKASHARCARKOD, Me.colKASHARCARUNVAN, Me.colKASHARMUHKOD, Me.colKASHARMUHADI, Me.colKASHAREVRAKNO, Me.colKASHARACIKLAMA, Me.colKASHARTUTAR, Me.colKASHARDOVKOD, Me.colKASHARDOVTUR, Me.colKASHARDOVTUTAR, Me.colKASHAROZKOD, Me.colKASHARACIKLAMA1, Me.colKASHARACIKLAMA2, Me.colKASHARACIKLAMA3, Me.colKASHARMASMER})
        Me.GridViewKalemListesi.CustomizationFormBounds = New System.Drawing.Rectangle(979, 254, 266, 343)
        Me.GridViewKalemListesi.GridControl = Me.GridControl2
        Me.GridViewKalemListesi.IndicatorWidth = 40
        Me.GridViewKalemListesi.Name = "GridViewKalemListesi"
        Me.GridViewKalemListesi.OptionsBehavior.Editable = False
        Me.GridViewKalemListesi.OptionsBehavior.ReadOnly = True
        Me.GridViewKalemListesi.OptionsView.ColumnAutoWidth = False
        Me.GridViewKalemListesi.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKalemListesi.OptionsView.RowAutoHeight = True
        Me.GridViewKalemListesi.OptionsView.ShowAutoFilterRow = True
        Me.GridViewKalemListesi.OptionsView.ShowFooter = True
        Me.GridViewKalemListesi.OptionsView.ShowGroupPanel = False
        Me.GridViewKalemListesi.OptionsView.ShowIndicator = False
        Me.GridViewKalemListesi.RowHeight = 25
        '
        'colKASHARTAR
        '
        Me.colKASHARTAR.Caption = "İşlem Tarihi"
        Me.colKASHARTAR.FieldName = "KASHARTAR"
        Me.colKASHARTAR.Name = "colKASHARTAR"
        '
        'colKASHARREFNO
        '
        Me.colKASHARREFNO.Caption = "Ref. No"
        Me.colKASHARREFNO.FieldName = "KASHARREFNO"
        Me.colKASHARREFNO.Name = "colKASHARREFNO"
        '
        'colKASHARTIPI
        '
        Me.colKASHARTIPI.Caption = "Fiş Tipi"
        Me.colKASHARTIPI.FieldName = "KASHARTIPI"
        Me.colKASHARTIPI.Name = "colKASHARTIPI"
        '
        'colKASHARKAYONC
        '
        Me.colKASHARKAYONC.Caption = "Kayıt Önceliği"
        Me.colKASHARKAYONC.FieldName = "KASHARKAYONC"
        Me.colKASHARKAYONC.Name = "colKASHARKAYONC"
        '
        'colKASHAROZELFIS
        '
        Me.colKASHAROZELFIS.Caption = "Özel Fiş"
        Me.colKASHAROZELFIS.FieldName = "KASHAROZELFIS"
        Me.colKASHAROZELFIS.Name = "colKASHAROZELFIS"
        '
        'colKASHARKAYNAK
        '
        Me.colKASHARKAYNAK.Caption = "Kaynak"
        Me.colKASHARKAYNAK.FieldName = "KASHARKAYNAK"
        Me.colKASHARKAYNAK.Name = "colKASHARKAYNAK"
        '
        'colKASHARGCFLAG
        '
        Me.colKASHARGCFLAG.Caption = "Borç / Alacak"
        Me.colKASHARGCFLAG.ColumnEdit = Me.secGCFLAGMuh
        Me.colKASHARGCFLAG.FieldName = "KASHARGCFLAG"
        Me.colKASHARGCFLAG.Name = "colKASHARGCFLAG"
        Me.colKASHARGCFLAG.OptionsColumn.ShowInCustomizationForm = False
        Me.colKASHARGCFLAG.Visible = True
        Me.colKASHARGCFLAG.VisibleIndex = 8
        '
        'secGCFLAGMuh
        '
        Me.secGCFLAGMuh.AutoHeight = False
        Me.secGCFLAGMuh.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secGCFLAGMuh.Name = "secGCFLAGMuh"
        '
        'colKASHARKARREFNO
        '
        Me.colKASHARKARREFNO.Caption = "Karşı Fiş Ref. No"
        Me.colKASHARKARREFNO.FieldName = "KASHARKARREFNO"
        Me.colKASHARKARREFNO.Name = "colKASHARKARREFNO"
        '
        'colKASHARMUHREFNO
        '
        Me.colKASHARMUHREFNO.Caption = "Muhasebe Fiş Ref. NO"
        Me.colKASHARMUHREFNO.FieldName = "KASHARMUHREFNO"
        Me.colKASHARMUHREFNO.Name = "colKASHARMUHREFNO"
        '
        'colKASHARKASKOD
        '
        Me.colKASHARKASKOD.Caption = "Kasa Kodu"
        Me.colKASHARKASKOD.FieldName = "KASHARKASKOD"
        Me.colKASHARKASKOD.Name = "colKASHARKASKOD"
        Me.colKASHARKASKOD.Visible = True
        Me.colKASHARKASKOD.VisibleIndex = 2
        '
        'colKASHARKASADI
        '
        Me.colKASHARKASADI.Caption = "Kasa Adı"
        Me.colKASHARKASADI.FieldName = "KASHARKASADI"
        Me.colKASHARKASADI.Name = "colKASHARKASADI"
        Me.colKASHARKASADI.Visible = True
        Me.colKASHARKASADI.VisibleIndex = 3
        '
        'colKASHARKASKARSIKOD
        '
        Me.colKASHARKASKARSIKOD.Caption = "Karşı Kasa Kodu"
        Me.colKASHARKASKARSIKOD.FieldName = "KASHARKASKARSIKOD"
        Me.colKASHARKASKARSIKOD.Name = "colKASHARKASKARSIKOD"
        Me.colKASHARKASKARSIKOD.Visible = True
        Me.colKASHARKASKARSIKOD.VisibleIndex = 4
        '
        'colKASHARKASKARSIADI
        '
        Me.colKASHARKASKARSIADI.Caption = "Karşı Kasa Adı"
        Me.colKASHARKASKARSIADI.FieldName = "KASHARKASKARSIADI"
        Me.colKASHARKASKARSIADI.Name = "colKASHARKASKARSIADI"
        Me.colKASHARKASKARSIADI.Visible = True
        Me.colKASHARKASKARSIADI.VisibleIndex = 5
        '
        'colKASHARSIRANO
        '
        Me.colKASHARSIRANO.Caption = "Sıra No"
        Me.colKASHARSIRANO.FieldName = "KASHARSIRANO"
        Me.colKASHARSIRANO.Name = "colKASHARSIRANO"
        Me.colKASHARSIRANO.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "KASHARSIRANO", "{0}")})
        Me.colKASHARSIRANO.Visible = True
        Me.colKASHARSIRANO.VisibleIndex = 0
        Me.colKASHARSIRANO.Width = 35
        '
        'colKASHARISTIPNO
        '
        Me.colKASHARISTIPNO.Caption = "İşlem Tipi"
        Me.colKASHARISTIPNO.FieldName = "KASHARISTIPNO"
        Me.colKASHARISTIPNO.Name = "colKASHARISTIPNO"
        '
        'colKASHARISTIPKOD
        '
        Me.colKASHARISTIPKOD.Caption = "İşlem Kodu"
        Me.colKASHARISTIPKOD.FieldName = "KASHARISTIPKOD2"
        Me.colKASHARISTIPKOD.Name = "colKASHARISTIPKOD"
        Me.colKASHARISTIPKOD.Visible = True
        Me.colKASHARISTIPKOD.VisibleIndex = 1
        Me.colKASHARISTIPKOD.Width = 41
        '
        'colKASHARCARKOD
        '
        Me.colKASHARCARKOD.Caption = "Cari Kod"
        Me.colKASHARCARKOD.FieldName = "KASHARCARKOD"
        Me.colKASHARCARKOD.Name = "colKASHARCARKOD"
        Me.colKASHARCARKOD.Visible = True
        Me.colKASHARCARKOD.VisibleIndex = 6
        '
        'colKASHARCARUNVAN
        '
        Me.colKASHARCARUNVAN.Caption = "Cari Ünvan"
        Me.colKASHARCARUNVAN.FieldName = "KASHARCARUNVAN"
        Me.colKASHARCARUNVAN.Name = "colKASHARCARUNVAN"
        Me.colKASHARCARUNVAN.Visible = True
        Me.colKASHARCARUNVAN.VisibleIndex = 7
        '
        'colKASHARMUHKOD
        '
        Me.colKASHARMUHKOD.Caption = "Muhasebe Kodu"
        Me.colKASHARMUHKOD.FieldName = "KASHARMUHKOD"
        Me.colKASHARMUHKOD.Name = "colKASHARMUHKOD"
        Me.colKASHARMUHKOD.Visible = True
        Me.colKASHARMUHKOD.VisibleIndex = 13
        '
        'colKASHARMUHADI
        '
        Me.colKASHARMUHADI.Caption = "Muhasebe Adı"
        Me.colKASHARMUHADI.FieldName = "KASHARMUHADI"
        Me.colKASHARMUHADI.Name = "colKASHARMUHADI"
        Me.colKASHARMUHADI.Visible = True
        Me.colKASHARMUHADI.VisibleIndex = 14
        '
        'colKASHAREVRAKNO
        '
        Me.colKASHAREVRAKNO.Caption = "Evrak No"
        Me.colKASHAREVRAKNO.FieldName = "KASHAREVRAKNO"
        Me.colKASHAREVRAKNO.Name = "colKASHAREVRAKNO"
        Me.colKASHAREVRAKNO.Visible = True
        Me.colKASHAREVRAKNO.VisibleIndex = 15
        '
        'colKASHARACIKLAMA
        '
        Me.colKASHARACIKLAMA.Caption = "Açıklama"
        Me.colKASHARACIKLAMA.FieldName = "KASHARACIKLAMA"
        Me.colKASHARACIKLAMA.Name = "colKASHARACIKLAMA"
        Me.colKASHARACIKLAMA.Visible = True
        Me.colKASHARACIKLAMA.VisibleIndex = 16
        '
        'colKASHARTUTAR
        '
        Me.colKASHARTUTAR.Caption = "Tutar"
        Me.colKASHARTUTAR.DisplayFormat.FormatString = "n2"
        Me.colKASHARTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKASHARTUTAR.FieldName = "KASHARTUTAR"
        Me.colKASHARTUTAR.Name = "colKASHARTUTAR"
        Me.colKASHARTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASHARTUTAR", "{0:n2}")})
        Me.colKASHARTUTAR.Visible = True
        Me.colKASHARTUTAR.VisibleIndex = 9
        '
        'colKASHARDOVKOD
        '
        Me.colKASHARDOVKOD.Caption = "Döviz Kodu"
        Me.colKASHARDOVKOD.FieldName = "KASHARDOVKOD"
        Me.colKASHARDOVKOD.Name = "colKASHARDOVKOD"
        Me.colKASHARDOVKOD.Visible = True
        Me.colKASHARDOVKOD.VisibleIndex = 10
        '
        'colKASHARDOVTUR
        '
        Me.colKASHARDOVTUR.Caption = "Döviz Türü"
        Me.colKASHARDOVTUR.FieldName = "KASHARDOVTUR"
        Me.colKASHARDOVTUR.Name = "colKASHARDOVTUR"
        Me.colKASHARDOVTUR.Visible = True
        Me.colKASHARDOVTUR.VisibleIndex = 11
        '
        'colKASHARDOVTUTAR
        '
        Me.colKASHARDOVTUTAR.Caption = "Döviz Tutarı"
        Me.colKASHARDOVTUTAR.DisplayFormat.FormatString = "n5"
        Me.colKASHARDOVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKASHARDOVTUTAR.FieldName = "KASHARDOVTUTAR"
        Me.colKASHARDOVTUTAR.Name = "colKASHARDOVTUTAR"
        Me.colKASHARDOVTUTAR.Visible = True
        Me.colKASHARDOVTUTAR.VisibleIndex = 12
        '
        'colKASHAROZKOD
        '
        Me.colKASHAROZKOD.Caption = "Özel Kod"
        Me.colKASHAROZKOD.FieldName = "KASHAROZKOD"
        Me.colKASHAROZKOD.Name = "colKASHAROZKOD"
        Me.colKASHAROZKOD.Visible = True
        Me.colKASHAROZKOD.VisibleIndex = 17
        '
        'colKASHARACIKLAMA1
        '
        Me.colKASHARACIKLAMA1.Caption = "Açıklama 1"
        Me.colKASHARACIKLAMA1.FieldName = "KASHARACIKLAMA1"
        Me.colKASHARACIKLAMA1.Name = "colKASHARACIKLAMA1"
        Me.colKASHARACIKLAMA1.Visible = True
        Me.colKASHARACIKLAMA1.VisibleIndex = 18
        '
        'colKASHARACIKLAMA2
        '
        Me.colKASHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colKASHARACIKLAMA2.FieldName = "KASHARACIKLAMA2"
        Me.colKASHARACIKLAMA2.Name = "colKASHARACIKLAMA2"
        Me.colKASHARACIKLAMA2.Visible = True
        Me.colKASHARACIKLAMA2.VisibleIndex = 19
        '
        'colKASHARACIKLAMA3
        '
        Me.colKASHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colKASHARACIKLAMA3.FieldName = "KASHARACIKLAMA3"
        Me.colKASHARACIKLAMA3.Name = "colKASHARACIKLAMA3"
        Me.colKASHARACIKLAMA3.Visible = True
        Me.colKASHARACIKLAMA3.VisibleIndex = 20
        '
        'colKASHARMASMER
        '
        Me.colKASHARMASMER.Caption = "Masraf Merkezi"
        Me.colKASHARMASMER.FieldName = "KASHARMASMER"
        Me.colKASHARMASMER.Name = "colKASHARMASMER"
        Me.colKASHARMASMER.Visible = True
        Me.colKASHARMASMER.VisibleIndex = 21
        '
        'FrmListKasaFis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1468, 718)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmListKasaFis.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmListKasaFis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Fiş Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFisListesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secmodul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secGCFLAGMuh1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKalemListesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secGCFLAGMuh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARREFNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARTIPI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKAYONC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHAROZELFIS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKAYNAK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARGCFLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKARREFNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMUHREFNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASKARSIKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASKARSIADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARSIRANO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARISTIPNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARISTIPKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARCARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARCARUNVAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMUHKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMUHADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHAREVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARDOVKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARDOVTUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARDOVTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHAROZKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMASMER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents btnYeniKasaFisi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDuzenle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnYenile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKasFisYazdir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFisListesiDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Public WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Public WithEvents GridViewFisListesi As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents GridViewKalemListesi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents secGCFLAGMuh As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secGCFLAGMuh1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secKullanici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secmodul As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeciliKasayaYeniFis As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYeniKasaKarti As DevExpress.XtraBars.BarButtonItem
End Class
