Partial Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaFis))
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions17 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions18 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions19 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions20 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "BarSubItem1"
        Me.BarSubItem1.Id = 60
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnDetayBilgii
        '
        Me.btnDetayBilgii.Caption = "Detay Bilgi"
        Me.btnDetayBilgii.Id = 61
        Me.btnDetayBilgii.ImageOptions.Image = CType(resources.GetObject("btnDetayBilgii.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDetayBilgii.ImageOptions.LargeImage = CType(resources.GetObject("btnDetayBilgii.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDetayBilgii.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniKasaKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliKasaKartiBilgileri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliKasaDefteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliKarsiKasaKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliKarsiKasaDefteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKayitBilgi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniMusteriKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliMusteriBilgileri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliMusteriEkstresi)})
        Me.btnDetayBilgii.Name = "btnDetayBilgii"
        Me.btnDetayBilgii.ShowNavigationHeader = DevExpress.Utils.DefaultBoolean.[False]
        '
        'btnSeciliKasaDefteri
        '
        Me.btnSeciliKasaDefteri.Caption = "Seçili Kasa Defteri"
        Me.btnSeciliKasaDefteri.Id = 63
        Me.btnSeciliKasaDefteri.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.boreport2_16x162
        Me.btnSeciliKasaDefteri.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.boreport2_32x322
        Me.btnSeciliKasaDefteri.Name = "btnSeciliKasaDefteri"
        '
        'btnSeciliKarsiKasaDefteri
        '
        Me.btnSeciliKarsiKasaDefteri.Caption = "Seçili Karşı Kasa Defteri"
        Me.btnSeciliKarsiKasaDefteri.Id = 64
        Me.btnSeciliKarsiKasaDefteri.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.boreport2_16x163
        Me.btnSeciliKarsiKasaDefteri.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.boreport2_32x323
        Me.btnSeciliKarsiKasaDefteri.Name = "btnSeciliKarsiKasaDefteri"
        '
        'btnKayitBilgi
        '
        Me.btnKayitBilgi.Caption = "Kayıt Bilgisi"
        Me.btnKayitBilgi.Id = 62
        Me.btnKayitBilgi.ImageOptions.Image = CType(resources.GetObject("btnKayitBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKayitBilgi.ImageOptions.LargeImage = CType(resources.GetObject("btnKayitBilgi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKayitBilgi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.btnKayitBilgi.Name = "btnKayitBilgi"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Kasa İşlemler"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydet)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydetYeni)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYeni, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSil, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYazdir, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnListe, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnDetayBilgii, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnIlk, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnOnceki)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSonraki)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSon)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKapat, True)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKaydet, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKaydetYeni, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSil, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnListe, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDetayBilgi, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 89)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabFisBilgileri
        Me.XtraTabControl1.Size = New System.Drawing.Size(1746, 152)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabFisBilgileri, Me.tabEkBilgiler, Me.tabDuzenlemeBilgileri, Me.tabDovizBilgileri, Me.tabBaglantiBilgileri})
        '
        'tabFisBilgileri
        '
        Me.tabFisBilgileri.Controls.Add(Me.DateEdit1)
        Me.tabFisBilgileri.Controls.Add(Me.txtkasfisevrakno1)
        Me.tabFisBilgileri.Controls.Add(Me.txtkasfistar)
        Me.tabFisBilgileri.Controls.Add(Me.GroupControl2)
        Me.tabFisBilgileri.Controls.Add(Me.txtKasFisKarKod)
        Me.tabFisBilgileri.Controls.Add(Me.txtkasfiskod)
        Me.tabFisBilgileri.Controls.Add(Me.lblFisKarAd)
        Me.tabFisBilgileri.Controls.Add(Me.lblFisKarKod)
        Me.tabFisBilgileri.Controls.Add(Me.lblFisAd)
        Me.tabFisBilgileri.Controls.Add(Me.lblFisKod)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl4)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl3)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl2)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl1)
        Me.tabFisBilgileri.Controls.Add(Me.txtkasfisevrakno3)
        Me.tabFisBilgileri.Controls.Add(Me.txtkasfisevrakno2)
        Me.tabFisBilgileri.Controls.Add(Me.txtkasfisad)
        Me.tabFisBilgileri.Controls.Add(Me.txtKasFisKarAd)
        Me.tabFisBilgileri.ImageOptions.Image = CType(resources.GetObject("tabFisBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.tabFisBilgileri.Name = "tabFisBilgileri"
        Me.tabFisBilgileri.Size = New System.Drawing.Size(1744, 124)
        Me.tabFisBilgileri.Text = "Fiş Bilgileri"
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.Location = New System.Drawing.Point(759, 35)
        Me.DateEdit1.MenuManager = Me.BarManager1
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[False]
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "yyyy"
        Me.DateEdit1.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.CalendarTimeProperties.EditFormat.FormatString = "yyyy"
        Me.DateEdit1.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.CalendarTimeProperties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.DateEdit1.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.DateEdit1.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.ClassicNew
        Me.DateEdit1.Properties.DisplayFormat.FormatString = "yyyy"
        Me.DateEdit1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.EditFormat.FormatString = "yyyy"
        Me.DateEdit1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.MaskSettings.Set("mask", "yyyy")
        Me.DateEdit1.Properties.ShowMonthHeaders = False
        Me.DateEdit1.Properties.ShowMonthNavigationButtons = DevExpress.Utils.DefaultBoolean.[False]
        Me.DateEdit1.Properties.ShowPopupShadow = False
        Me.DateEdit1.Properties.ShowToday = False
        Me.DateEdit1.Properties.ShowYearNavigationButtons = DevExpress.Utils.DefaultBoolean.[True]
        Me.DateEdit1.Properties.UseMaskAsDisplayFormat = True
        Me.DateEdit1.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.DateEdit1.Size = New System.Drawing.Size(153, 20)
        Me.DateEdit1.TabIndex = 16
        Me.DateEdit1.Visible = False
        '
        'txtkasfisevrakno1
        '
        Me.txtkasfisevrakno1.EnterMoveNextControl = True
        Me.txtkasfisevrakno1.Location = New System.Drawing.Point(78, 35)
        Me.txtkasfisevrakno1.Name = "txtkasfisevrakno1"
        Me.txtkasfisevrakno1.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfisevrakno1.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfisevrakno1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(3, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 23, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisevrakno1.Properties.MaxLength = 40
        Me.txtkasfisevrakno1.Size = New System.Drawing.Size(130, 20)
        Me.txtkasfisevrakno1.TabIndex = 1
        '
        'txtkasfistar
        '
        Me.txtkasfistar.EditValue = Nothing
        Me.txtkasfistar.EnterMoveNextControl = True
        Me.txtkasfistar.Location = New System.Drawing.Point(78, 9)
        Me.txtkasfistar.Name = "txtkasfistar"
        Me.txtkasfistar.Properties.AutoHeight = False
        EditorButtonImageOptions11.Image = CType(resources.GetObject("EditorButtonImageOptions11.Image"), System.Drawing.Image)
        Me.txtkasfistar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(0, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfistar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtkasfistar.Properties.CalendarTimeProperties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtkasfistar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtkasfistar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfistar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtkasfistar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfistar.Properties.CalendarTimeProperties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Value
        Me.txtkasfistar.Properties.CalendarTimeProperties.MaskSettings.Set("mask", "d")
        Me.txtkasfistar.Properties.CalendarTimeProperties.MaskSettings.Set("ignoreMaskBlank", False)
        Me.txtkasfistar.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.txtkasfistar.Properties.MaxLength = 10
        Me.txtkasfistar.Properties.MaxValue = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.txtkasfistar.Size = New System.Drawing.Size(130, 20)
        Me.txtkasfistar.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.txtkasfisozkod3)
        Me.GroupControl2.Controls.Add(Me.txtkasfisozkod2)
        Me.GroupControl2.Controls.Add(Me.txtkasfisozkod1)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl2.Location = New System.Drawing.Point(1459, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(285, 124)
        Me.GroupControl2.TabIndex = 8
        Me.GroupControl2.Text = "Özel Kodlar"
        '
        'txtkasfisozkod3
        '
        Me.txtkasfisozkod3.EnterMoveNextControl = True
        Me.txtkasfisozkod3.Location = New System.Drawing.Point(112, 83)
        Me.txtkasfisozkod3.Name = "txtkasfisozkod3"
        Me.txtkasfisozkod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisozkod3.Properties.MaxLength = 40
        Me.txtkasfisozkod3.Size = New System.Drawing.Size(165, 20)
        Me.txtkasfisozkod3.TabIndex = 2
        '
        'txtkasfisozkod2
        '
        Me.txtkasfisozkod2.EnterMoveNextControl = True
        Me.txtkasfisozkod2.Location = New System.Drawing.Point(112, 57)
        Me.txtkasfisozkod2.Name = "txtkasfisozkod2"
        Me.txtkasfisozkod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisozkod2.Properties.MaxLength = 40
        Me.txtkasfisozkod2.Size = New System.Drawing.Size(165, 20)
        Me.txtkasfisozkod2.TabIndex = 1
        '
        'txtkasfisozkod1
        '
        Me.txtkasfisozkod1.EnterMoveNextControl = True
        Me.txtkasfisozkod1.Location = New System.Drawing.Point(112, 31)
        Me.txtkasfisozkod1.Name = "txtkasfisozkod1"
        Me.txtkasfisozkod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisozkod1.Properties.MaxLength = 40
        Me.txtkasfisozkod1.Size = New System.Drawing.Size(165, 20)
        Me.txtkasfisozkod1.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(12, 60)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl10.TabIndex = 22
        Me.LabelControl10.Text = "Fiş Özel Kod 2"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(12, 86)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl11.TabIndex = 23
        Me.LabelControl11.Text = "Fiş Özel Kod 3"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 34)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl9.TabIndex = 21
        Me.LabelControl9.Text = "Fiş Özel Kod 1"
        '
        'txtKasFisKarKod
        '
        Me.txtKasFisKarKod.EnterMoveNextControl = True
        Me.txtKasFisKarKod.Location = New System.Drawing.Point(340, 61)
        Me.txtKasFisKarKod.Name = "txtKasFisKarKod"
        Me.txtKasFisKarKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtKasFisKarKod.Properties.MaxLength = 40
        Me.txtKasFisKarKod.Size = New System.Drawing.Size(216, 20)
        Me.txtKasFisKarKod.TabIndex = 6
        '
        'txtkasfiskod
        '
        Me.txtkasfiskod.EnterMoveNextControl = True
        Me.txtkasfiskod.Location = New System.Drawing.Point(340, 9)
        Me.txtkasfiskod.Name = "txtkasfiskod"
        Me.txtkasfiskod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfiskod.Properties.MaxLength = 40
        Me.txtkasfiskod.Size = New System.Drawing.Size(216, 20)
        Me.txtkasfiskod.TabIndex = 4
        '
        'lblFisKarAd
        '
        Me.lblFisKarAd.Location = New System.Drawing.Point(245, 90)
        Me.lblFisKarAd.Name = "lblFisKarAd"
        Me.lblFisKarAd.Size = New System.Drawing.Size(67, 13)
        Me.lblFisKarAd.TabIndex = 15
        Me.lblFisKarAd.Text = "Karşı Kasa Adı"
        '
        'lblFisKarKod
        '
        Me.lblFisKarKod.Location = New System.Drawing.Point(245, 64)
        Me.lblFisKarKod.Name = "lblFisKarKod"
        Me.lblFisKarKod.Size = New System.Drawing.Size(76, 13)
        Me.lblFisKarKod.TabIndex = 14
        Me.lblFisKarKod.Text = "Karşı Kasa Kodu"
        '
        'lblFisAd
        '
        Me.lblFisAd.Location = New System.Drawing.Point(245, 38)
        Me.lblFisAd.Name = "lblFisAd"
        Me.lblFisAd.Size = New System.Drawing.Size(41, 13)
        Me.lblFisAd.TabIndex = 13
        Me.lblFisAd.Text = "Kasa Adı"
        '
        'lblFisKod
        '
        Me.lblFisKod.Location = New System.Drawing.Point(245, 12)
        Me.lblFisKod.Name = "lblFisKod"
        Me.lblFisKod.Size = New System.Drawing.Size(50, 13)
        Me.lblFisKod.TabIndex = 12
        Me.lblFisKod.Text = "Kasa Kodu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(11, 90)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Evrak No 3"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(11, 64)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Evrak No 2"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 38)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Evrak No 1"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(11, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Tarih"
        '
        'txtkasfisevrakno3
        '
        Me.txtkasfisevrakno3.EnterMoveNextControl = True
        Me.txtkasfisevrakno3.Location = New System.Drawing.Point(78, 87)
        Me.txtkasfisevrakno3.MaximumSize = New System.Drawing.Size(130, 0)
        Me.txtkasfisevrakno3.MinimumSize = New System.Drawing.Size(130, 0)
        Me.txtkasfisevrakno3.Name = "txtkasfisevrakno3"
        Me.txtkasfisevrakno3.Size = New System.Drawing.Size(130, 20)
        Me.txtkasfisevrakno3.TabIndex = 3
        '
        'txtkasfisevrakno2
        '
        Me.txtkasfisevrakno2.EnterMoveNextControl = True
        Me.txtkasfisevrakno2.Location = New System.Drawing.Point(78, 61)
        Me.txtkasfisevrakno2.MaximumSize = New System.Drawing.Size(130, 0)
        Me.txtkasfisevrakno2.MinimumSize = New System.Drawing.Size(130, 0)
        Me.txtkasfisevrakno2.Name = "txtkasfisevrakno2"
        Me.txtkasfisevrakno2.Size = New System.Drawing.Size(130, 20)
        Me.txtkasfisevrakno2.TabIndex = 2
        '
        'txtkasfisad
        '
        Me.txtkasfisad.EnterMoveNextControl = True
        Me.txtkasfisad.Location = New System.Drawing.Point(340, 35)
        Me.txtkasfisad.Name = "txtkasfisad"
        Me.txtkasfisad.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtkasfisad.Properties.MaxLength = 80
        Me.txtkasfisad.Size = New System.Drawing.Size(398, 20)
        Me.txtkasfisad.TabIndex = 5
        '
        'txtKasFisKarAd
        '
        Me.txtKasFisKarAd.EnterMoveNextControl = True
        Me.txtKasFisKarAd.Location = New System.Drawing.Point(340, 87)
        Me.txtKasFisKarAd.Name = "txtKasFisKarAd"
        Me.txtKasFisKarAd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtKasFisKarAd.Properties.MaxLength = 80
        Me.txtKasFisKarAd.Size = New System.Drawing.Size(398, 20)
        Me.txtKasFisKarAd.TabIndex = 7
        '
        'tabEkBilgiler
        '
        Me.tabEkBilgiler.Controls.Add(Me.txtkasfisaciklama1)
        Me.tabEkBilgiler.Controls.Add(Me.txtkasfismasmer)
        Me.tabEkBilgiler.Controls.Add(Me.txtkasfisisyeri)
        Me.tabEkBilgiler.Controls.Add(Me.LabelControl16)
        Me.tabEkBilgiler.Controls.Add(Me.LabelControl15)
        Me.tabEkBilgiler.Controls.Add(Me.txtkasfisaciklama3)
        Me.tabEkBilgiler.Controls.Add(Me.txtkasfisaciklama2)
        Me.tabEkBilgiler.Controls.Add(Me.LabelControl12)
        Me.tabEkBilgiler.Controls.Add(Me.LabelControl13)
        Me.tabEkBilgiler.Controls.Add(Me.LabelControl14)
        Me.tabEkBilgiler.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.about_16x16
        Me.tabEkBilgiler.Name = "tabEkBilgiler"
        Me.tabEkBilgiler.Size = New System.Drawing.Size(1744, 124)
        Me.tabEkBilgiler.Text = "Ek Bilgiler"
        '
        'txtkasfisaciklama1
        '
        Me.txtkasfisaciklama1.EnterMoveNextControl = True
        Me.txtkasfisaciklama1.Location = New System.Drawing.Point(100, 10)
        Me.txtkasfisaciklama1.Name = "txtkasfisaciklama1"
        Me.txtkasfisaciklama1.Properties.MaxLength = 80
        Me.txtkasfisaciklama1.Size = New System.Drawing.Size(365, 20)
        Me.txtkasfisaciklama1.TabIndex = 30
        '
        'txtkasfismasmer
        '
        Me.txtkasfismasmer.EnterMoveNextControl = True
        Me.txtkasfismasmer.Location = New System.Drawing.Point(576, 36)
        Me.txtkasfismasmer.Name = "txtkasfismasmer"
        Me.txtkasfismasmer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfismasmer.Size = New System.Drawing.Size(120, 20)
        Me.txtkasfismasmer.TabIndex = 29
        '
        'txtkasfisisyeri
        '
        Me.txtkasfisisyeri.EnterMoveNextControl = True
        Me.txtkasfisisyeri.Location = New System.Drawing.Point(576, 10)
        Me.txtkasfisisyeri.Name = "txtkasfisisyeri"
        Me.txtkasfisisyeri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", 25, True, True, False, EditorButtonImageOptions18, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisisyeri.Size = New System.Drawing.Size(120, 20)
        Me.txtkasfisisyeri.TabIndex = 28
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(486, 39)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl16.TabIndex = 27
        Me.LabelControl16.Text = "Masraf Merkezi"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(486, 13)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl15.TabIndex = 26
        Me.LabelControl15.Text = "İşyeri Kodu"
        '
        'txtkasfisaciklama3
        '
        Me.txtkasfisaciklama3.EnterMoveNextControl = True
        Me.txtkasfisaciklama3.Location = New System.Drawing.Point(100, 62)
        Me.txtkasfisaciklama3.Name = "txtkasfisaciklama3"
        Me.txtkasfisaciklama3.Properties.MaxLength = 80
        Me.txtkasfisaciklama3.Size = New System.Drawing.Size(365, 20)
        Me.txtkasfisaciklama3.TabIndex = 25
        '
        'txtkasfisaciklama2
        '
        Me.txtkasfisaciklama2.EnterMoveNextControl = True
        Me.txtkasfisaciklama2.Location = New System.Drawing.Point(100, 36)
        Me.txtkasfisaciklama2.Name = "txtkasfisaciklama2"
        Me.txtkasfisaciklama2.Properties.MaxLength = 80
        Me.txtkasfisaciklama2.Size = New System.Drawing.Size(365, 20)
        Me.txtkasfisaciklama2.TabIndex = 24
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(11, 65)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl12.TabIndex = 13
        Me.LabelControl12.Text = "Açıklama 3"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(11, 39)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl13.TabIndex = 12
        Me.LabelControl13.Text = "Açıklama 2"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(11, 13)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl14.TabIndex = 11
        Me.LabelControl14.Text = "Açıklama 1"
        '
        'tabDuzenlemeBilgileri
        '
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl5)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl6)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl7)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfisonayaciklama)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfiskontrolaciklama)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfishazaciklama)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfishaztar)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfiskontroltar)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfisonaytar)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfisonaykod)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfiskontrolkod)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtkasfishazkod)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl17)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl18)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl19)
        Me.tabDuzenlemeBilgileri.ImageOptions.Image = CType(resources.GetObject("tabDuzenlemeBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.tabDuzenlemeBilgileri.Name = "tabDuzenlemeBilgileri"
        Me.tabDuzenlemeBilgileri.Size = New System.Drawing.Size(1744, 124)
        Me.tabDuzenlemeBilgileri.Text = "Düzenleme Bilgileri"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(505, 9)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl5.TabIndex = 44
        Me.LabelControl5.Text = "Açıklama"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(284, 9)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl6.TabIndex = 43
        Me.LabelControl6.Text = "Tarih"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(141, 9)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl7.TabIndex = 42
        Me.LabelControl7.Text = "Kod"
        '
        'txtkasfisonayaciklama
        '
        Me.txtkasfisonayaciklama.EnterMoveNextControl = True
        Me.txtkasfisonayaciklama.Location = New System.Drawing.Point(382, 80)
        Me.txtkasfisonayaciklama.Name = "txtkasfisonayaciklama"
        Me.txtkasfisonayaciklama.Properties.MaxLength = 80
        Me.txtkasfisonayaciklama.Size = New System.Drawing.Size(287, 20)
        Me.txtkasfisonayaciklama.TabIndex = 41
        '
        'txtkasfiskontrolaciklama
        '
        Me.txtkasfiskontrolaciklama.EnterMoveNextControl = True
        Me.txtkasfiskontrolaciklama.Location = New System.Drawing.Point(382, 54)
        Me.txtkasfiskontrolaciklama.Name = "txtkasfiskontrolaciklama"
        Me.txtkasfiskontrolaciklama.Properties.MaxLength = 80
        Me.txtkasfiskontrolaciklama.Size = New System.Drawing.Size(287, 20)
        Me.txtkasfiskontrolaciklama.TabIndex = 40
        '
        'txtkasfishazaciklama
        '
        Me.txtkasfishazaciklama.EnterMoveNextControl = True
        Me.txtkasfishazaciklama.Location = New System.Drawing.Point(382, 28)
        Me.txtkasfishazaciklama.Name = "txtkasfishazaciklama"
        Me.txtkasfishazaciklama.Properties.MaxLength = 80
        Me.txtkasfishazaciklama.Size = New System.Drawing.Size(287, 20)
        Me.txtkasfishazaciklama.TabIndex = 39
        '
        'txtkasfishaztar
        '
        Me.txtkasfishaztar.EditValue = Nothing
        Me.txtkasfishaztar.Location = New System.Drawing.Point(216, 28)
        Me.txtkasfishaztar.Name = "txtkasfishaztar"
        Me.txtkasfishaztar.Properties.AutoHeight = False
        EditorButtonImageOptions19.Image = CType(resources.GetObject("EditorButtonImageOptions19.Image"), System.Drawing.Image)
        Me.txtkasfishaztar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(0, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions19, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfishaztar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtkasfishaztar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtkasfishaztar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtkasfishaztar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfishaztar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtkasfishaztar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfishaztar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtkasfishaztar.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Vista
        Me.txtkasfishaztar.Properties.MaskSettings.Set("mask", "d")
        Me.txtkasfishaztar.Properties.UseMaskAsDisplayFormat = True
        Me.txtkasfishaztar.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtkasfishaztar.Size = New System.Drawing.Size(160, 20)
        Me.txtkasfishaztar.TabIndex = 36
        '
        'txtkasfiskontroltar
        '
        Me.txtkasfiskontroltar.EditValue = Nothing
        Me.txtkasfiskontroltar.Location = New System.Drawing.Point(216, 54)
        Me.txtkasfiskontroltar.Name = "txtkasfiskontroltar"
        Me.txtkasfiskontroltar.Properties.AutoHeight = False
        EditorButtonImageOptions20.Image = CType(resources.GetObject("EditorButtonImageOptions20.Image"), System.Drawing.Image)
        Me.txtkasfiskontroltar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(0, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions20, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfiskontroltar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtkasfiskontroltar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtkasfiskontroltar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
    End Sub
End Class
