Partial Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaFis))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnSatirEkle = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSatırSil = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOtoGenislik = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYukari = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAsagi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKopyala = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYapistir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisardanAl = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKolonSecimi = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSil = New DevExpress.XtraBars.BarButtonItem()
        Me.btnListe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDetayBilgi = New DevExpress.XtraBars.BarSubItem()
        Me.BarHeaderItem2 = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnYeniKasaKarti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeciliKasaKartiBilgileri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeciliKarsiKasaKarti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKayitBilgisi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarHeaderItem1 = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnYeniMusteriKarti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeciliMusteriBilgileri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeciliMusteriEkstresi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKaydetYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKasaToplamlar = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAltToplam = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOnceki = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSonraki = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnIlk = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnDetayBilgii = New DevExpress.XtraBars.BarSubItem()
        Me.btnSeciliKasaDefteri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeciliKarsiKasaDefteri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKayitBilgi = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabFisBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.txtkasfisevrakno1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfistar = New DevExpress.XtraEditors.DateEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtkasfisozkod3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfisozkod2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfisozkod1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKasFisKarKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfiskod = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblFisKarAd = New DevExpress.XtraEditors.LabelControl()
        Me.lblFisKarKod = New DevExpress.XtraEditors.LabelControl()
        Me.lblFisAd = New DevExpress.XtraEditors.LabelControl()
        Me.lblFisKod = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasfisevrakno3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfisevrakno2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfisad = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKasFisKarAd = New DevExpress.XtraEditors.ButtonEdit()
        Me.tabEkBilgiler = New DevExpress.XtraTab.XtraTabPage()
        Me.txtkasfisaciklama1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfismasmer = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfisisyeri = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasfisaciklama3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfisaciklama2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.tabDuzenlemeBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasfisonayaciklama = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfiskontrolaciklama = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfishazaciklama = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfishaztar = New DevExpress.XtraEditors.DateEdit()
        Me.txtkasfiskontroltar = New DevExpress.XtraEditors.DateEdit()
        Me.txtkasfisonaytar = New DevExpress.XtraEditors.DateEdit()
        Me.txtkasfisonaykod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfiskontrolkod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfishazkod = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.tabDovizBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.txtkasfisdovtutar = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfisdovkur = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfisdovtar = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasfisdovtur = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfisdovkod = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.tabBaglantiBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.tab1Sirket = New DevExpress.XtraTab.XtraTabPage()
        Me.txtkasfissevno = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfistransrefno = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfistranstar = New DevExpress.XtraEditors.TextEdit()
        Me.txtfistransedildi = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasfistopkasrefno = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfismuhrefno = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasfistopcarrefno = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasfiskaynak = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfisrefno = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasfiskarsirefno = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKasaFisHar = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secislemtip = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.n2CalcEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secdovkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secdovtur = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.n5CalcEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.colKasKarsiDovKod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKasKarsiDovTur = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKasKarsiDovTut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secozkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colKasCarKod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.seccarkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colKasCarUnvan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn69 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secmuhkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtmuhadi = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn71 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn75 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn76 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn77 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn78 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn79 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn80 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn81 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn82 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn83 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKasHarKasKod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.seckasa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colKasHarKasAd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn86 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKasKarsiDovKur = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn88 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn89 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn90 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn91 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn92 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn93 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secmasmer = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKasKarsiKasKod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKasKarsiKasAdi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secmuhunvan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.seckarsikasa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKasaToplamlar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAltToplam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabFisBilgileri.SuspendLayout()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisevrakno1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfistar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfistar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtkasfisozkod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisozkod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisozkod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKasFisKarKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisevrakno3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisevrakno2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKasFisKarAd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEkBilgiler.SuspendLayout()
        CType(Me.txtkasfisaciklama1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfismasmer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisisyeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisaciklama3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisaciklama2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDuzenlemeBilgileri.SuspendLayout()
        CType(Me.txtkasfisonayaciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskontrolaciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfishazaciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfishaztar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfishaztar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskontroltar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskontroltar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisonaytar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisonaytar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisonaykod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskontrolkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfishazkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDovizBilgileri.SuspendLayout()
        CType(Me.txtkasfisdovtutar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisdovkur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisdovtar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisdovtar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisdovtur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisdovkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabBaglantiBilgileri.SuspendLayout()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl2.SuspendLayout()
        Me.tab1Sirket.SuspendLayout()
        CType(Me.txtkasfissevno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfistransrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfistranstar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtfistransedildi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfistopkasrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfismuhrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfistopcarrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskaynak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfisrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasfiskarsirefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKasaFisHar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secislemtip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.n2CalcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secdovkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secdovtur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.n5CalcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secozkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seccarkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secmuhkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmuhadi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seckasa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secmasmer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secmuhunvan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seckarsikasa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKaydet, Me.btnSil, Me.btnListe, Me.btnDetayBilgi, Me.btnKapat, Me.BarButtonItem6, Me.btnYazdir, Me.btnKayitBilgisi, Me.btnKaydetYeni, Me.BarButtonItem15, Me.btnSatirEkle, Me.btnSatırSil, Me.btnOtoGenislik, Me.btnYukari, Me.btnAsagi, Me.btnKopyala, Me.btnYapistir, Me.btnDisardanAl, Me.btnKolonSecimi, Me.btnDisaVer})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 32
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.FloatLocation = New System.Drawing.Point(694, 287)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnSatirEkle), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSatırSil), New DevExpress.XtraBars.LinkPersistInfo(Me.btnOtoGenislik, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYukari, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAsagi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKopyala, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYapistir), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDisardanAl, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDisaVer), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKolonSecimi, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar2.Text = "Custom 2"
        '
        'btnSatirEkle
        '
        Me.btnSatirEkle.Caption = "Satır Ekle"
        Me.btnSatirEkle.Id = 22
        Me.btnSatirEkle.ImageOptions.Image = CType(resources.GetObject("btnSatirEkle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatirEkle.ImageOptions.LargeImage = CType(resources.GetObject("btnSatirEkle.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatirEkle.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert)
        Me.btnSatirEkle.Name = "btnSatirEkle"
        '
        'btnSatırSil
        '
        Me.btnSatırSil.Caption = "Satır Sil"
        Me.btnSatırSil.Id = 23
        Me.btnSatırSil.ImageOptions.Image = CType(resources.GetObject("btnSatırSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatırSil.ImageOptions.LargeImage = CType(resources.GetObject("btnSatırSil.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatırSil.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete)
        Me.btnSatırSil.Name = "btnSatırSil"
        '
        'btnOtoGenislik
        '
        Me.btnOtoGenislik.Caption = "Otomatik Genişlik"
        Me.btnOtoGenislik.Id = 24
        Me.btnOtoGenislik.ImageOptions.Image = CType(resources.GetObject("btnOtoGenislik.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOtoGenislik.ImageOptions.LargeImage = CType(resources.GetObject("btnOtoGenislik.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOtoGenislik.Name = "btnOtoGenislik"
        '
        'btnYukari
        '
        Me.btnYukari.Caption = "Yukarı"
        Me.btnYukari.Id = 25
        Me.btnYukari.ImageOptions.Image = CType(resources.GetObject("btnYukari.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYukari.ImageOptions.LargeImage = CType(resources.GetObject("btnYukari.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYukari.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.W Or System.Windows.Forms.Keys.Alt)
        Me.btnYukari.Name = "btnYukari"
        '
        'btnAsagi
        '
        Me.btnAsagi.Caption = "Aşağı"
        Me.btnAsagi.Id = 26
        Me.btnAsagi.ImageOptions.Image = CType(resources.GetObject("btnAsagi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAsagi.ImageOptions.LargeImage = CType(resources.GetObject("btnAsagi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnAsagi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.S Or System.Windows.Forms.Keys.Alt)
        Me.btnAsagi.Name = "btnAsagi"
        '
        'btnKopyala
        '
        Me.btnKopyala.Caption = "Kopyala"
        Me.btnKopyala.Id = 27
        Me.btnKopyala.ImageOptions.Image = CType(resources.GetObject("btnKopyala.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKopyala.ImageOptions.LargeImage = CType(resources.GetObject("btnKopyala.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKopyala.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Multiply Or System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift)
        Me.btnKopyala.Name = "btnKopyala"
        ToolTipItem1.Text = "<b>Kopyala (Ctrl+Shift+*)</b>"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnKopyala.SuperTip = SuperToolTip1
        '
        'btnYapistir
        '
        Me.btnYapistir.Caption = "Yapıştır"
        Me.btnYapistir.Id = 28
        Me.btnYapistir.ImageOptions.Image = CType(resources.GetObject("btnYapistir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYapistir.ImageOptions.LargeImage = CType(resources.GetObject("btnYapistir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYapistir.Name = "btnYapistir"
        '
        'btnDisardanAl
        '
        Me.btnDisardanAl.Caption = "Dışardan Al"
        Me.btnDisardanAl.Id = 29
        Me.btnDisardanAl.ImageOptions.Image = CType(resources.GetObject("btnDisardanAl.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisardanAl.ImageOptions.LargeImage = CType(resources.GetObject("btnDisardanAl.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisardanAl.Name = "btnDisardanAl"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 31
        Me.btnDisaVer.ImageOptions.Image = CType(resources.GetObject("btnDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnKolonSecimi
        '
        Me.btnKolonSecimi.Caption = "Kolon Seçimi"
        Me.btnKolonSecimi.Id = 30
        Me.btnKolonSecimi.ImageOptions.Image = CType(resources.GetObject("btnKolonSecimi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKolonSecimi.ImageOptions.LargeImage = CType(resources.GetObject("btnKolonSecimi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKolonSecimi.Name = "btnKolonSecimi"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(2, 23)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1742, 27)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1746, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 790)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1746, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 790)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1746, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 790)
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 0
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        '
        'btnSil
        '
        Me.btnSil.Caption = "Sil"
        Me.btnSil.Id = 1
        Me.btnSil.ImageOptions.Image = CType(resources.GetObject("btnSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSil.ImageOptions.LargeImage = CType(resources.GetObject("btnSil.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSil.Name = "btnSil"
        '
        'btnListe
        '
        Me.btnListe.Caption = "Liste"
        Me.btnListe.Id = 2
        Me.btnListe.ImageOptions.Image = CType(resources.GetObject("btnListe.ImageOptions.Image"), System.Drawing.Image)
        Me.btnListe.ImageOptions.LargeImage = CType(resources.GetObject("btnListe.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnListe.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.btnListe.Name = "btnListe"
        '
        'btnDetayBilgi
        '
        Me.btnDetayBilgi.Caption = "Detay Bilgi"
        Me.btnDetayBilgi.Id = 3
        Me.btnDetayBilgi.ImageOptions.Image = CType(resources.GetObject("btnDetayBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDetayBilgi.ImageOptions.LargeImage = CType(resources.GetObject("btnDetayBilgi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDetayBilgi.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniKasaKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliKasaKartiBilgileri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliKarsiKasaKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKayitBilgisi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniMusteriKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliMusteriBilgileri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSeciliMusteriEkstresi)})
        Me.btnDetayBilgi.Name = "btnDetayBilgi"
        '
        'BarHeaderItem2
        '
        Me.BarHeaderItem2.Caption = "Kasa"
        Me.BarHeaderItem2.Id = 56
        Me.BarHeaderItem2.Name = "BarHeaderItem2"
        '
        'btnYeniKasaKarti
        '
        Me.btnYeniKasaKarti.Caption = "Yeni Kasa Kartı"
        Me.btnYeniKasaKarti.Id = 49
        Me.btnYeniKasaKarti.ImageOptions.Image = CType(resources.GetObject("btnYeniKasaKarti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniKasaKarti.ImageOptions.LargeImage = CType(resources.GetObject("btnYeniKasaKarti.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeniKasaKarti.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.btnYeniKasaKarti.Name = "btnYeniKasaKarti"
        '
        'btnSeciliKasaKartiBilgileri
        '
        Me.btnSeciliKasaKartiBilgileri.Caption = "Seçili Kasa Kartı Bilgileri"
        Me.btnSeciliKasaKartiBilgileri.Id = 50
        Me.btnSeciliKasaKartiBilgileri.ImageOptions.Image = CType(resources.GetObject("btnSeciliKasaKartiBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeciliKasaKartiBilgileri.ImageOptions.LargeImage = CType(resources.GetObject("btnSeciliKasaKartiBilgileri.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSeciliKasaKartiBilgileri.Name = "btnSeciliKasaKartiBilgileri"
        '
        'btnSeciliKarsiKasaKarti
        '
        Me.btnSeciliKarsiKasaKarti.Caption = "Seçili Karşı Kasa Kartı Bilgileri"
        Me.btnSeciliKarsiKasaKarti.Id = 51
        Me.btnSeciliKarsiKasaKarti.ImageOptions.Image = CType(resources.GetObject("btnSeciliKarsiKasaKarti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeciliKarsiKasaKarti.ImageOptions.LargeImage = CType(resources.GetObject("btnSeciliKarsiKasaKarti.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSeciliKarsiKasaKarti.Name = "btnSeciliKarsiKasaKarti"
        '
        'btnKayitBilgisi
        '
        Me.btnKayitBilgisi.Caption = "Kayıt Bilgisi"
        Me.btnKayitBilgisi.Id = 11
        Me.btnKayitBilgisi.ImageOptions.Image = CType(resources.GetObject("btnKayitBilgisi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKayitBilgisi.ImageOptions.LargeImage = CType(resources.GetObject("btnKayitBilgisi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKayitBilgisi.Name = "btnKayitBilgisi"
        '
        'BarHeaderItem1
        '
        Me.BarHeaderItem1.Caption = "Cari"
        Me.BarHeaderItem1.Id = 52
        Me.BarHeaderItem1.Name = "BarHeaderItem1"
        '
        'btnYeniMusteriKarti
        '
        Me.btnYeniMusteriKarti.Caption = "Yeni Cari Kart"
        Me.btnYeniMusteriKarti.Id = 53
        Me.btnYeniMusteriKarti.ImageOptions.Image = CType(resources.GetObject("btnYeniMusteriKarti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniMusteriKarti.ImageOptions.LargeImage = CType(resources.GetObject("btnYeniMusteriKarti.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeniMusteriKarti.Name = "btnYeniMusteriKarti"
        '
        'btnSeciliMusteriBilgileri
        '
        Me.btnSeciliMusteriBilgileri.Caption = "Seçili Cari Kart Bilgileri"
        Me.btnSeciliMusteriBilgileri.Id = 57
        Me.btnSeciliMusteriBilgileri.ImageOptions.Image = CType(resources.GetObject("btnSeciliMusteriBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeciliMusteriBilgileri.ImageOptions.LargeImage = CType(resources.GetObject("btnSeciliMusteriBilgileri.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSeciliMusteriBilgileri.Name = "btnSeciliMusteriBilgileri"
        '
        'btnSeciliMusteriEkstresi
        '
        Me.btnSeciliMusteriEkstresi.Caption = "Seçili Cari Hesap Ekstresi"
        Me.btnSeciliMusteriEkstresi.Id = 55
        Me.btnSeciliMusteriEkstresi.ImageOptions.Image = My.Resources.Resources.boreport2_16x161
        Me.btnSeciliMusteriEkstresi.ImageOptions.LargeImage = My.Resources.Resources.boreport2_32x321
        Me.btnSeciliMusteriEkstresi.Name = "btnSeciliMusteriEkstresi"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 4
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "BarButtonItem6"
        Me.BarButtonItem6.Id = 6
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 10
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("btnYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'btnKaydetYeni
        '
        Me.btnKaydetYeni.Caption = "Kaydet ve Yeni"
        Me.btnKaydetYeni.Id = 15
        Me.btnKaydetYeni.ImageOptions.Image = CType(resources.GetObject("btnKaydetYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydetYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydetYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydetYeni.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2)
        Me.btnKaydetYeni.Name = "btnKaydetYeni"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "BarButtonItem15"
        Me.BarButtonItem15.Id = 20
        Me.BarButtonItem15.ImageOptions.Image = CType(resources.GetObject("BarButtonItem15.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem15.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem15.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.GridControl2)
        Me.GroupControl1.Controls.Add(Me.GridControl3)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.GroupStyle = DevExpress.Utils.GroupStyle.Card
        Me.GroupControl1.Location = New System.Drawing.Point(2, 397)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1742, 150)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Toplamlar"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 22)
        Me.GridControl2.MainView = Me.GridViewKasaToplamlar
        Me.GridControl2.MenuManager = Me.BarManager1
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(1210, 128)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKasaToplamlar})
        '
        'GridViewKasaToplamlar
        '
        Me.GridViewKasaToplamlar.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewKasaToplamlar.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewKasaToplamlar.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKasaToplamlar.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKasaToplamlar.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16})
        Me.GridViewKasaToplamlar.GridControl = Me.GridControl2
        Me.GridViewKasaToplamlar.Name = "GridViewKasaToplamlar"
        Me.GridViewKasaToplamlar.OptionsBehavior.Editable = False
        Me.GridViewKasaToplamlar.OptionsView.ColumnAutoWidth = False
        Me.GridViewKasaToplamlar.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKasaToplamlar.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewKasaToplamlar.OptionsView.ShowGroupPanel = False
        Me.GridViewKasaToplamlar.OptionsView.ShowIndicator = False
        Me.GridViewKasaToplamlar.RowHeight = 23
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Para Birimi"
        Me.GridColumn13.FieldName = "KASDOVKOD"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        Me.GridColumn13.Width = 115
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Borç Toplamı"
        Me.GridColumn14.DisplayFormat.FormatString = "n2"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn14.FieldName = "BORC"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 1
        Me.GridColumn14.Width = 115
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Alacak Toplamı"
        Me.GridColumn15.DisplayFormat.FormatString = "n2"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn15.FieldName = "ALACAK"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        Me.GridColumn15.Width = 137
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Bakiye"
        Me.GridColumn16.DisplayFormat.FormatString = "n2"
        Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn16.FieldName = "BAKIYE"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 3
        Me.GridColumn16.Width = 140
        '
        'GridControl3
        '
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.GridControl3.Location = New System.Drawing.Point(1210, 22)
        Me.GridControl3.MainView = Me.GridViewAltToplam
        Me.GridControl3.MenuManager = Me.BarManager1
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.Size = New System.Drawing.Size(532, 128)
        Me.GridControl3.TabIndex = 1
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAltToplam})
        '
        'GridViewAltToplam
        '
        Me.GridViewAltToplam.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.GridViewAltToplam.Appearance.EvenRow.Font = New System.Drawing.Font("Calibri", 8.75!, System.Drawing.FontStyle.Bold)
        Me.GridViewAltToplam.Appearance.EvenRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAltToplam.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewAltToplam.Appearance.EvenRow.Options.UseFont = True
        Me.GridViewAltToplam.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewAltToplam.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 8.75!, System.Drawing.FontStyle.Bold)
        Me.GridViewAltToplam.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Navy
        Me.GridViewAltToplam.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewAltToplam.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewAltToplam.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewAltToplam.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewAltToplam.Appearance.Row.BackColor = System.Drawing.Color.DarkOrange
        Me.GridViewAltToplam.Appearance.Row.Font = New System.Drawing.Font("Calibri", 8.75!, System.Drawing.FontStyle.Bold)
        Me.GridViewAltToplam.Appearance.Row.ForeColor = System.Drawing.Color.White
        Me.GridViewAltToplam.Appearance.Row.Options.UseBackColor = True
        Me.GridViewAltToplam.Appearance.Row.Options.UseFont = True
        Me.GridViewAltToplam.Appearance.Row.Options.UseForeColor = True
        Me.GridViewAltToplam.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn11, Me.GridColumn12})
        Me.GridViewAltToplam.GridControl = Me.GridControl3
        Me.GridViewAltToplam.Name = "GridViewAltToplam"
        Me.GridViewAltToplam.OptionsBehavior.Editable = False
        Me.GridViewAltToplam.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewAltToplam.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridViewAltToplam.OptionsSelection.EnableAppearanceHideSelection = False
        Me.GridViewAltToplam.OptionsView.ColumnAutoWidth = False
        Me.GridViewAltToplam.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewAltToplam.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewAltToplam.OptionsView.ShowGroupPanel = False
        Me.GridViewAltToplam.OptionsView.ShowIndicator = False
        Me.GridViewAltToplam.RowHeight = 23
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = " "
        Me.GridColumn10.FieldName = "DOVKOD"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        Me.GridColumn10.Width = 146
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Borç"
        Me.GridColumn11.DisplayFormat.FormatString = "n"
        Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn11.FieldName = "BORC"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 1
        Me.GridColumn11.Width = 142
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Alacak"
        Me.GridColumn12.DisplayFormat.FormatString = "n"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn12.FieldName = "ALACAK"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        Me.GridColumn12.Width = 120
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ApplicationButtonText = "Dosya"
        Me.RibbonControl1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.BarButtonItem1, Me.BarButtonItem2, Me.btnOnceki, Me.btnSonraki, Me.btnYeni, Me.btnSon, Me.btnIlk, Me.BarButtonGroup1, Me.btnYeniKasaKarti, Me.btnSeciliKasaKartiBilgileri, Me.btnSeciliKarsiKasaKarti, Me.BarHeaderItem1, Me.btnYeniMusteriKarti, Me.btnSeciliMusteriEkstresi, Me.BarHeaderItem2, Me.btnSeciliMusteriBilgileri, Me.BarSubItem1, Me.btnDetayBilgii, Me.btnKayitBilgi, Me.btnSeciliKasaDefteri, Me.btnSeciliKarsiKasaDefteri})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 65
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.OptionsPageCategories.ShowCaptions = False
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2019
        Me.RibbonControl1.SearchItemPosition = DevExpress.XtraBars.Ribbon.SearchItemPosition.PageHeader
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersInFormCaption = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1746, 89)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Id = 39
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Id = 40
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'btnOnceki
        '
        Me.btnOnceki.Id = 41
        Me.btnOnceki.ImageOptions.Image = CType(resources.GetObject("btnOnceki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOnceki.ImageOptions.LargeImage = CType(resources.GetObject("btnOnceki.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOnceki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.btnOnceki.Name = "btnOnceki"
        '
        'btnSonraki
        '
        Me.btnSonraki.Id = 42
        Me.btnSonraki.ImageOptions.Image = CType(resources.GetObject("btnSonraki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSonraki.ImageOptions.LargeImage = CType(resources.GetObject("btnSonraki.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSonraki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.btnSonraki.Name = "btnSonraki"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 43
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeni.Name = "btnYeni"
        '
        'btnSon
        '
        Me.btnSon.Id = 44
        Me.btnSon.ImageOptions.Image = CType(resources.GetObject("btnSon.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSon.ImageOptions.LargeImage = CType(resources.GetObject("btnSon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSon.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12 Or System.Windows.Forms.Keys.Control)
        Me.btnSon.Name = "btnSon"
        '
        'btnIlk
        '
        Me.btnIlk.Id = 45
        Me.btnIlk.ImageOptions.Image = CType(resources.GetObject("btnIlk.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIlk.ImageOptions.LargeImage = CType(resources.GetObject("btnIlk.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnIlk.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11)
        Me.btnIlk.Name = "btnIlk"
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Caption = "BarButtonGroup1"
        Me.BarButtonGroup1.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonGroup1.Id = 48
        '
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()

    End Sub
End Class
