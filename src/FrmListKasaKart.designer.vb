<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListKasaKart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListKasaKart))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKasaKartListesi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOzkod1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOzkod2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColOzkod3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOzkod4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOzkod5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEKLEYEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colEKLEMETARIHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGUNCELLEYEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGUNCELLEMETARIHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtarama = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.colAcik1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAcik2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAcik3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAcik4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAcik5 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKasaKartListesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtarama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.GridControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 78)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1945, 646)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Liste"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 23)
        Me.GridControl1.MainView = Me.GridViewKasaKartListesi
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secKullanici})
        Me.GridControl1.Size = New System.Drawing.Size(1941, 621)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKasaKartListesi})
        '
        'GridViewKasaKartListesi
        '
        Me.GridViewKasaKartListesi.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewKasaKartListesi.Appearance.HeaderPanel.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Critical
        Me.GridViewKasaKartListesi.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewKasaKartListesi.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewKasaKartListesi.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKasaKartListesi.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKasaKartListesi.ColumnPanelRowHeight = 35
        Me.GridViewKasaKartListesi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.colOzkod1, Me.colOzkod2, Me.ColOzkod3, Me.colOzkod4, Me.colOzkod5, Me.colEKLEYEN, Me.colEKLEMETARIHI, Me.colGUNCELLEYEN, Me.colGUNCELLEMETARIHI, Me.colAcik1, Me.colAcik2, Me.colAcik3, Me.colAcik4, Me.colAcik5})
        Me.GridViewKasaKartListesi.GridControl = Me.GridControl1
        Me.GridViewKasaKartListesi.IndicatorWidth = 45
        Me.GridViewKasaKartListesi.Name = "GridViewKasaKartListesi"
        Me.GridViewKasaKartListesi.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridViewKasaKartListesi.OptionsBehavior.Editable = False
        Me.GridViewKasaKartListesi.OptionsBehavior.ReadOnly = True
        Me.GridViewKasaKartListesi.OptionsView.ColumnAutoWidth = False
        Me.GridViewKasaKartListesi.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewKasaKartListesi.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewKasaKartListesi.OptionsView.ShowAutoFilterRow = True
        Me.GridViewKasaKartListesi.OptionsView.ShowFooter = True
        Me.GridViewKasaKartListesi.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Kasa Kodu"
        Me.GridColumn1.FieldName = "KASKOD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "KASKOD", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 94
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Kasa Adı"
        Me.GridColumn2.FieldName = "KASADI"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 107
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Bakiye"
        Me.GridColumn3.DisplayFormat.FormatString = "n2"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "KASBAKIYE"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASBAKIYE", "{0:n2}")})
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 4
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Yetkili"
        Me.GridColumn4.FieldName = "KASYETKILI"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 177
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Döviz Kodu"
        Me.GridColumn5.FieldName = "KASDOVKOD"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        '
        'colOzkod1
        '
        Me.colOzkod1.Caption = "Özel Kod 1"
        Me.colOzkod1.FieldName = "KASOZKOD1"
        Me.colOzkod1.Name = "colOzkod1"
        Me.colOzkod1.Visible = True
        Me.colOzkod1.VisibleIndex = 5
        '
        'colOzkod2
        '
        Me.colOzkod2.Caption = "Özel Kod 2"
        Me.colOzkod2.FieldName = "KASOZKOD2"
        Me.colOzkod2.Name = "colOzkod2"
        Me.colOzkod2.Visible = True
        Me.colOzkod2.VisibleIndex = 6
        '
        'ColOzkod3
        '
        Me.ColOzkod3.Caption = "Özel Kod 3"
        Me.ColOzkod3.FieldName = "KASOZKOD3"
        Me.ColOzkod3.Name = "ColOzkod3"
        Me.ColOzkod3.Visible = True
        Me.ColOzkod3.VisibleIndex = 7
        '
        'colOzkod4
        '
        Me.colOzkod4.Caption = "Özel Kod 4"
        Me.colOzkod4.FieldName = "KASOZKOD4"
        Me.colOzkod4.Name = "colOzkod4"
        Me.colOzkod4.Visible = True
        Me.colOzkod4.VisibleIndex = 8
        '
        'colOzkod5
        '
        Me.colOzkod5.Caption = "Özel Kod 5"
        Me.colOzkod5.FieldName = "KASOZKOD5"
        Me.colOzkod5.Name = "colOzkod5"
        Me.colOzkod5.Visible = True
        Me.colOzkod5.VisibleIndex = 9
        '
        'colEKLEYEN
        '
        Me.colEKLEYEN.Caption = "Ekleyen"
        Me.colEKLEYEN.ColumnEdit = Me.secKullanici
        Me.colEKLEYEN.FieldName = "EKLEYEN"
        Me.colEKLEYEN.Name = "colEKLEYEN"
        Me.colEKLEYEN.Visible = True
        Me.colEKLEYEN.VisibleIndex = 15
        Me.colEKLEYEN.Width = 102
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Kullanıcı Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Kullanıcı Adı")})
        Me.secKullanici.Name = "secKullanici"
        Me.secKullanici.NullText = ""
        '
        'colEKLEMETARIHI
        '
        Me.colEKLEMETARIHI.Caption = "Ekleme Tarihi"
        Me.colEKLEMETARIHI.FieldName = "EKLEMETARIHI"
        Me.colEKLEMETARIHI.Name = "colEKLEMETARIHI"
        Me.colEKLEMETARIHI.Visible = True
        Me.colEKLEMETARIHI.VisibleIndex = 16
        Me.colEKLEMETARIHI.Width = 110
        '
        'colGUNCELLEYEN
        '
        Me.colGUNCELLEYEN.Caption = "Güncelleyen"
        Me.colGUNCELLEYEN.ColumnEdit = Me.secKullanici
        Me.colGUNCELLEYEN.FieldName = "GUNCELLEYEN"
        Me.colGUNCELLEYEN.Name = "colGUNCELLEYEN"
        Me.colGUNCELLEYEN.Visible = True
        Me.colGUNCELLEYEN.VisibleIndex = 17
        Me.colGUNCELLEYEN.Width = 105
        '
        'colGUNCELLEMETARIHI
        '
        Me.colGUNCELLEMETARIHI.Caption = "Güncelleme Tarihi"
        Me.colGUNCELLEMETARIHI.FieldName = "GUNCELLEMETARIHI"
        Me.colGUNCELLEMETARIHI.Name = "colGUNCELLEMETARIHI"
        Me.colGUNCELLEMETARIHI.Visible = True
        Me.colGUNCELLEMETARIHI.VisibleIndex = 18
        Me.colGUNCELLEMETARIHI.Width = 120
        '
        'txtarama
        '
        Me.txtarama.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtarama.Location = New System.Drawing.Point(2, 23)
        Me.txtarama.Name = "txtarama"
        Me.txtarama.Properties.AutoHeight = False
        Me.txtarama.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Delete), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtarama.Size = New System.Drawing.Size(1941, 29)
        Me.txtarama.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.txtarama)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 24)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1945, 54)
        Me.GroupControl2.TabIndex = 2
        Me.GroupControl2.Text = "Arama Kriteri"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem7, Me.BarButtonItem4})
        Me.BarManager1.MaxItemId = 8
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem7, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem4, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem3, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Yeni"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Düzenle"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Yenile"
        Me.BarButtonItem7.Id = 6
        Me.BarButtonItem7.ImageOptions.Image = CType(resources.GetObject("BarButtonItem7.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem7.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem7.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem7.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Dışa Ver"
        Me.BarButtonItem4.Id = 7
        Me.BarButtonItem4.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem4.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Kapat"
        Me.BarButtonItem3.Id = 2
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1945, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 724)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1945, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 700)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1945, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 700)
        '
        'colAcik1
        '
        Me.colAcik1.Caption = "Açıklama"
        Me.colAcik1.FieldName = "KASACIK1"
        Me.colAcik1.Name = "colAcik1"
        Me.colAcik1.Visible = True
        Me.colAcik1.VisibleIndex = 10
        '
        'colAcik2
        '
        Me.colAcik2.Caption = "Açıklama 2"
        Me.colAcik2.FieldName = "KASACIK2"
        Me.colAcik2.Name = "colAcik2"
        Me.colAcik2.Visible = True
        Me.colAcik2.VisibleIndex = 11
        Me.colAcik2.Width = 78
        '
        'colAcik3
        '
        Me.colAcik3.Caption = "Açıklama 3"
        Me.colAcik3.FieldName = "KASACIK3"
        Me.colAcik3.Name = "colAcik3"
        Me.colAcik3.Visible = True
        Me.colAcik3.VisibleIndex = 12
        '
        'colAcik4
        '
        Me.colAcik4.Caption = "Açıklama 4"
        Me.colAcik4.FieldName = "KASACIK4"
        Me.colAcik4.Name = "colAcik4"
        Me.colAcik4.Visible = True
        Me.colAcik4.VisibleIndex = 13
        '
        'colAcik5
        '
        Me.colAcik5.Caption = "Açıklama 5"
        Me.colAcik5.FieldName = "KASACIK5"
        Me.colAcik5.Name = "colAcik5"
        Me.colAcik5.Visible = True
        Me.colAcik5.VisibleIndex = 14
        '
        'FrmListKasaKart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1945, 724)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmListKasaKart.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmListKasaKart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Kart Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKasaKartListesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtarama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOzkod1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOzkod2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColOzkod3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOzkod4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOzkod5 As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents txtarama As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents GridViewKasaKartListesi As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents colEKLEYEN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secKullanici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colEKLEMETARIHI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGUNCELLEYEN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGUNCELLEMETARIHI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAcik1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAcik2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAcik3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAcik4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAcik5 As DevExpress.XtraGrid.Columns.GridColumn
End Class
