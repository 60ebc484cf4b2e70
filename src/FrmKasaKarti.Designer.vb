Partial Class FrmKasaKarti
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaKarti))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.txtkasyetkili3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasyetkili2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasyetkili = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasadi3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasadi2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasadi = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasdovkod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasdovtur = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkassontahsiltar = New DevExpress.XtraEditors.DateEdit()
        Me.txtkassontediyetar = New DevExpress.XtraEditors.DateEdit()
        Me.txtkassononaytar = New DevExpress.XtraEditors.DateEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.lblozkod5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblozkod4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblozkod3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblozkod2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblozkod1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasozkod1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasozkod2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasozkod3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasozkod4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkasozkod5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkastarkontrol = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtkastersbak = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtkascalflag = New DevExpress.XtraEditors.LookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKaydetYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSil = New DevExpress.XtraBars.BarButtonItem()
        Me.btnListe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDetayBilgi = New DevExpress.XtraBars.BarSubItem()
        Me.btnKasaDefteri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKayitBilgisi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnIlk = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOnceki = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.btnSonraki = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.btnSon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnYeniHareket = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHareketDuzenle = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYenile = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.txtkasencok = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasenaz = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabBakiyeBilgi = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKasaBakiye = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PivotGridControl1 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PivotGridField1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField4 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.tabHareket = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKasaHareket = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secGCFLAGMuh = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.lblacik1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasacik1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasacik5 = New DevExpress.XtraEditors.TextEdit()
        Me.lblacik2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblacik5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasacik2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasacik4 = New DevExpress.XtraEditors.TextEdit()
        Me.lblacik3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblacik4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkasacik3 = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkassevno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtdurum = New DevExpress.XtraEditors.TextEdit()
        Me.txtkasmuhkodu = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtkaskod = New DevExpress.XtraEditors.ButtonEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.txtkasyetkili3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasyetkili2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasyetkili.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasadi3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasadi2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasadi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtkasdovkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasdovtur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtkassontahsiltar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkassontahsiltar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkassontediyetar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkassontediyetar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkassononaytar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkassononaytar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtkasozkod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasozkod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasozkod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasozkod4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasozkod5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.txtkastarkontrol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkastersbak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkascalflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasencok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasenaz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabBakiyeBilgi.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKasaBakiye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHareket.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKasaHareket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secGCFLAGMuh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.txtkasacik1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasacik5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasacik2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasacik4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasacik3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtkassevno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtdurum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkasmuhkodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkaskod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtkasyetkili3
        '
        Me.txtkasyetkili3.EnterMoveNextControl = True
        Me.txtkasyetkili3.Location = New System.Drawing.Point(100, 163)
        Me.txtkasyetkili3.Name = "txtkasyetkili3"
        Me.txtkasyetkili3.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasyetkili3.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasyetkili3.Properties.MaxLength = 80
        Me.txtkasyetkili3.Size = New System.Drawing.Size(532, 20)
        Me.txtkasyetkili3.TabIndex = 6
        '
        'txtkasyetkili2
        '
        Me.txtkasyetkili2.EnterMoveNextControl = True
        Me.txtkasyetkili2.Location = New System.Drawing.Point(100, 137)
        Me.txtkasyetkili2.Name = "txtkasyetkili2"
        Me.txtkasyetkili2.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasyetkili2.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasyetkili2.Properties.MaxLength = 80
        Me.txtkasyetkili2.Size = New System.Drawing.Size(532, 20)
        Me.txtkasyetkili2.TabIndex = 5
        '
        'txtkasyetkili
        '
        Me.txtkasyetkili.EnterMoveNextControl = True
        Me.txtkasyetkili.Location = New System.Drawing.Point(100, 111)
        Me.txtkasyetkili.Name = "txtkasyetkili"
        Me.txtkasyetkili.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasyetkili.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasyetkili.Properties.MaxLength = 80
        Me.txtkasyetkili.Size = New System.Drawing.Size(532, 20)
        Me.txtkasyetkili.TabIndex = 4
        '
        'txtkasadi3
        '
        Me.txtkasadi3.EnterMoveNextControl = True
        Me.txtkasadi3.Location = New System.Drawing.Point(100, 85)
        Me.txtkasadi3.Name = "txtkasadi3"
        Me.txtkasadi3.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasadi3.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasadi3.Properties.MaxLength = 80
        Me.txtkasadi3.Size = New System.Drawing.Size(532, 20)
        Me.txtkasadi3.TabIndex = 3
        '
        'txtkasadi2
        '
        Me.txtkasadi2.EnterMoveNextControl = True
        Me.txtkasadi2.Location = New System.Drawing.Point(100, 59)
        Me.txtkasadi2.Name = "txtkasadi2"
        Me.txtkasadi2.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasadi2.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasadi2.Properties.MaxLength = 80
        Me.txtkasadi2.Size = New System.Drawing.Size(532, 20)
        Me.txtkasadi2.TabIndex = 2
        '
        'txtkasadi
        '
        Me.txtkasadi.EnterMoveNextControl = True
        Me.txtkasadi.Location = New System.Drawing.Point(100, 33)
        Me.txtkasadi.Name = "txtkasadi"
        Me.txtkasadi.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasadi.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasadi.Properties.MaxLength = 80
        Me.txtkasadi.Size = New System.Drawing.Size(532, 20)
        Me.txtkasadi.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.LabelControl21)
        Me.GroupControl2.Controls.Add(Me.LabelControl20)
        Me.GroupControl2.Controls.Add(Me.txtkasdovkod)
        Me.GroupControl2.Controls.Add(Me.txtkasdovtur)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(344, 110)
        Me.GroupControl2.TabIndex = 4
        Me.GroupControl2.Text = "Döviz Bilgileri"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 56)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl21.TabIndex = 14
        Me.LabelControl21.Text = "Döviz Türü"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(14, 30)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl20.TabIndex = 13
        Me.LabelControl20.Text = "Döviz Kodu"
        '
        'txtkasdovkod
        '
        Me.txtkasdovkod.EnterMoveNextControl = True
        Me.txtkasdovkod.Location = New System.Drawing.Point(100, 27)
        Me.txtkasdovkod.Name = "txtkasdovkod"
        Me.txtkasdovkod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasdovkod.Size = New System.Drawing.Size(220, 20)
        Me.txtkasdovkod.TabIndex = 0
        '
        'txtkasdovtur
        '
        Me.txtkasdovtur.EnterMoveNextControl = True
        Me.txtkasdovtur.Location = New System.Drawing.Point(100, 53)
        Me.txtkasdovtur.Name = "txtkasdovtur"
        Me.txtkasdovtur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasdovtur.Size = New System.Drawing.Size(220, 20)
        Me.txtkasdovtur.TabIndex = 1
        '
        'GroupControl3
        '
        Me.GroupControl3.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl3.Controls.Add(Me.LabelControl24)
        Me.GroupControl3.Controls.Add(Me.LabelControl23)
        Me.GroupControl3.Controls.Add(Me.LabelControl22)
        Me.GroupControl3.Controls.Add(Me.txtkassontahsiltar)
        Me.GroupControl3.Controls.Add(Me.txtkassontediyetar)
        Me.GroupControl3.Controls.Add(Me.txtkassononaytar)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl3.Location = New System.Drawing.Point(344, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(296, 110)
        Me.GroupControl3.TabIndex = 5
        Me.GroupControl3.Text = "Tarih Bilgileri"
        Me.GroupControl3.Visible = False
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(10, 83)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl24.TabIndex = 15
        Me.LabelControl24.Text = "Son Onay Tarihi"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(10, 57)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl23.TabIndex = 14
        Me.LabelControl23.Text = "Son Tediye Tarihi"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(10, 31)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl22.TabIndex = 13
        Me.LabelControl22.Text = "Son Tahsilat Tarihi"
        '
        'txtkassontahsiltar
        '
        Me.txtkassontahsiltar.EditValue = Nothing
        Me.txtkassontahsiltar.EnterMoveNextControl = True
        Me.txtkassontahsiltar.Location = New System.Drawing.Point(133, 28)
        Me.txtkassontahsiltar.Name = "txtkassontahsiltar"
        Me.txtkassontahsiltar.Properties.AutoHeight = False
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.txtkassontahsiltar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.MaskSettings.Set("mask", "d")
        Me.txtkassontahsiltar.Properties.CalendarTimeProperties.MaskSettings.Set("ignoreMaskBlank", False)
        Me.txtkassontahsiltar.Properties.EditValueChangedDelay = 10
        Me.txtkassontahsiltar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtkassontahsiltar.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Value
        Me.txtkassontahsiltar.Properties.MaxLength = 10
        Me.txtkassontahsiltar.Properties.MaxValue = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.txtkassontahsiltar.Size = New System.Drawing.Size(155, 20)
        Me.txtkassontahsiltar.TabIndex = 0
        '
        'txtkassontediyetar
        '
        Me.txtkassontediyetar.EditValue = Nothing
        Me.txtkassontediyetar.EnterMoveNextControl = True
        Me.txtkassontediyetar.Location = New System.Drawing.Point(133, 54)
        Me.txtkassontediyetar.Name = "txtkassontediyetar"
        Me.txtkassontediyetar.Properties.AutoHeight = False
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtkassontediyetar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkassontediyetar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.txtkassontediyetar.Properties.EditFormat.FormatString = ""
        Me.txtkassontediyetar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkassontediyetar.Properties.Mask.BeepOnError = True
        Me.txtkassontediyetar.Size = New System.Drawing.Size(155, 20)
        Me.txtkassontediyetar.TabIndex = 1
        '
        'txtkassononaytar
        '
        Me.txtkassononaytar.EditValue = Nothing
        Me.txtkassononaytar.EnterMoveNextControl = True
        Me.txtkassononaytar.Location = New System.Drawing.Point(133, 80)
        Me.txtkassononaytar.Name = "txtkassononaytar"
        Me.txtkassononaytar.Properties.AutoHeight = False
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        Me.txtkassononaytar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkassononaytar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.txtkassononaytar.Size = New System.Drawing.Size(155, 20)
        Me.txtkassononaytar.TabIndex = 2
        '
        'GroupControl4
        '
        Me.GroupControl4.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl4.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl4.Controls.Add(Me.lblozkod5)
        Me.GroupControl4.Controls.Add(Me.lblozkod4)
        Me.GroupControl4.Controls.Add(Me.lblozkod3)
        Me.GroupControl4.Controls.Add(Me.lblozkod2)
        Me.GroupControl4.Controls.Add(Me.lblozkod1)
        Me.GroupControl4.Controls.Add(Me.txtkasozkod1)
        Me.GroupControl4.Controls.Add(Me.txtkasozkod2)
        Me.GroupControl4.Controls.Add(Me.txtkasozkod3)
        Me.GroupControl4.Controls.Add(Me.txtkasozkod4)
        Me.GroupControl4.Controls.Add(Me.txtkasozkod5)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(344, 165)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "Özel Kodlar"
        '
        'lblozkod5
        '
        Me.lblozkod5.Location = New System.Drawing.Point(14, 137)
        Me.lblozkod5.Name = "lblozkod5"
        Me.lblozkod5.Size = New System.Drawing.Size(51, 13)
        Me.lblozkod5.TabIndex = 14
        Me.lblozkod5.Text = "Özel Kod 5"
        '
        'lblozkod4
        '
        Me.lblozkod4.Location = New System.Drawing.Point(14, 111)
        Me.lblozkod4.Name = "lblozkod4"
        Me.lblozkod4.Size = New System.Drawing.Size(51, 13)
        Me.lblozkod4.TabIndex = 13
        Me.lblozkod4.Text = "Özel Kod 4"
        '
        'lblozkod3
        '
        Me.lblozkod3.Location = New System.Drawing.Point(14, 85)
        Me.lblozkod3.Name = "lblozkod3"
        Me.lblozkod3.Size = New System.Drawing.Size(50, 13)
        Me.lblozkod3.TabIndex = 12
        Me.lblozkod3.Text = "Özel kod 3"
        '
        'lblozkod2
        '
        Me.lblozkod2.Location = New System.Drawing.Point(13, 59)
        Me.lblozkod2.Name = "lblozkod2"
        Me.lblozkod2.Size = New System.Drawing.Size(51, 13)
        Me.lblozkod2.TabIndex = 11
        Me.lblozkod2.Text = "Özel Kod 2"
        '
        'lblozkod1
        '
        Me.lblozkod1.Location = New System.Drawing.Point(13, 33)
        Me.lblozkod1.Name = "lblozkod1"
        Me.lblozkod1.Size = New System.Drawing.Size(51, 13)
        Me.lblozkod1.TabIndex = 10
        Me.lblozkod1.Text = "Özel Kod 1"
        '
        'txtkasozkod1
        '
        Me.txtkasozkod1.EnterMoveNextControl = True
        Me.txtkasozkod1.Location = New System.Drawing.Point(100, 30)
        Me.txtkasozkod1.Name = "txtkasozkod1"
        Me.txtkasozkod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasozkod1.Properties.MaxLength = 40
        Me.txtkasozkod1.Size = New System.Drawing.Size(220, 20)
        Me.txtkasozkod1.TabIndex = 0
        Me.txtkasozkod1.Tag = "1"
        '
        'txtkasozkod2
        '
        Me.txtkasozkod2.EnterMoveNextControl = True
        Me.txtkasozkod2.Location = New System.Drawing.Point(100, 56)
        Me.txtkasozkod2.Name = "txtkasozkod2"
        Me.txtkasozkod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasozkod2.Properties.MaxLength = 40
        Me.txtkasozkod2.Size = New System.Drawing.Size(220, 20)
        Me.txtkasozkod2.TabIndex = 1
        Me.txtkasozkod2.Tag = "2"
        '
        'txtkasozkod3
        '
        Me.txtkasozkod3.EnterMoveNextControl = True
        Me.txtkasozkod3.Location = New System.Drawing.Point(100, 82)
        Me.txtkasozkod3.Name = "txtkasozkod3"
        Me.txtkasozkod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasozkod3.Properties.MaxLength = 40
        Me.txtkasozkod3.Size = New System.Drawing.Size(220, 20)
        Me.txtkasozkod3.TabIndex = 2
        Me.txtkasozkod3.Tag = "3"
        '
        'txtkasozkod4
        '
        Me.txtkasozkod4.EnterMoveNextControl = True
        Me.txtkasozkod4.Location = New System.Drawing.Point(100, 108)
        Me.txtkasozkod4.Name = "txtkasozkod4"
        Me.txtkasozkod4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasozkod4.Properties.MaxLength = 40
        Me.txtkasozkod4.Size = New System.Drawing.Size(220, 20)
        Me.txtkasozkod4.TabIndex = 3
        Me.txtkasozkod4.Tag = "4"
        '
        'txtkasozkod5
        '
        Me.txtkasozkod5.EnterMoveNextControl = True
        Me.txtkasozkod5.Location = New System.Drawing.Point(100, 134)
        Me.txtkasozkod5.Name = "txtkasozkod5"
        Me.txtkasozkod5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasozkod5.Properties.MaxLength = 40
        Me.txtkasozkod5.Size = New System.Drawing.Size(220, 20)
        Me.txtkasozkod5.TabIndex = 4
        Me.txtkasozkod5.Tag = "5"
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl5.Appearance.Options.UseBackColor = True
        Me.GroupControl5.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl5.Controls.Add(Me.LabelControl19)
        Me.GroupControl5.Controls.Add(Me.LabelControl18)
        Me.GroupControl5.Controls.Add(Me.LabelControl17)
        Me.GroupControl5.Controls.Add(Me.LabelControl16)
        Me.GroupControl5.Controls.Add(Me.LabelControl15)
        Me.GroupControl5.Controls.Add(Me.txtkastarkontrol)
        Me.GroupControl5.Controls.Add(Me.txtkastersbak)
        Me.GroupControl5.Controls.Add(Me.txtkascalflag)
        Me.GroupControl5.Controls.Add(Me.txtkasencok)
        Me.GroupControl5.Controls.Add(Me.txtkasenaz)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl5.Location = New System.Drawing.Point(344, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(296, 165)
        Me.GroupControl5.TabIndex = 2
        Me.GroupControl5.Text = "Kontrol Bilgileri"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(10, 137)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl19.TabIndex = 17
        Me.LabelControl19.Text = "En Fazla Tutar"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(10, 111)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl18.TabIndex = 16
        Me.LabelControl18.Text = "En Az Tutar"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(10, 85)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl17.TabIndex = 15
        Me.LabelControl17.Text = "Tarih Kontrolü"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(10, 59)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl16.TabIndex = 14
        Me.LabelControl16.Text = "Kasa Ters Bakiye"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(10, 33)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl15.TabIndex = 13
        Me.LabelControl15.Text = "Çalışma Kontrolü"
        '
        'txtkastarkontrol
        '
        Me.txtkastarkontrol.EnterMoveNextControl = True
        Me.txtkastarkontrol.Location = New System.Drawing.Point(133, 82)
        Me.txtkastarkontrol.Name = "txtkastarkontrol"
        Me.txtkastarkontrol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.txtkastarkontrol.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", "Seçiniz ...")})
        Me.txtkastarkontrol.Properties.DisplayMember = "NAME"
        Me.txtkastarkontrol.Properties.NullText = ""
        Me.txtkastarkontrol.Properties.ValueMember = "ID"
        Me.txtkastarkontrol.Size = New System.Drawing.Size(155, 20)
        Me.txtkastarkontrol.TabIndex = 2
        '
        'txtkastersbak
        '
        Me.txtkastersbak.EnterMoveNextControl = True
        Me.txtkastersbak.Location = New System.Drawing.Point(133, 56)
        Me.txtkastersbak.Name = "txtkastersbak"
        Me.txtkastersbak.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.txtkastersbak.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", "Seçiniz ...")})
        Me.txtkastersbak.Properties.DisplayMember = "NAME"
        Me.txtkastersbak.Properties.NullText = ""
        Me.txtkastersbak.Properties.ValueMember = "ID"
        Me.txtkastersbak.Size = New System.Drawing.Size(155, 20)
        Me.txtkastersbak.TabIndex = 1
        '
        'txtkascalflag
        '
        Me.txtkascalflag.EnterMoveNextControl = True
        Me.txtkascalflag.Location = New System.Drawing.Point(133, 30)
        Me.txtkascalflag.MenuManager = Me.BarManager1
        Me.txtkascalflag.Name = "txtkascalflag"
        Me.txtkascalflag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.txtkascalflag.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", "Seçiniz ...")})
        Me.txtkascalflag.Properties.DisplayMember = "NAME"
        Me.txtkascalflag.Properties.NullText = ""
        Me.txtkascalflag.Properties.ValueMember = "ID"
        Me.txtkascalflag.Size = New System.Drawing.Size(155, 20)
        Me.txtkascalflag.TabIndex = 0
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKaydet, Me.btnSil, Me.btnKapat, Me.BarButtonItem4, Me.BarButtonItem5, Me.btnListe, Me.BarButtonItem7, Me.btnDetayBilgi, Me.btnKayitBilgisi, Me.btnYeni, Me.btnOnceki, Me.btnSonraki, Me.btnKaydetYeni, Me.btnSon, Me.btnIlk, Me.btnYeniHareket, Me.btnHareketDuzenle, Me.btnYenile, Me.btnDisaVer, Me.btnYazdir, Me.btnKasaDefteri})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 22
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKaydet, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKaydetYeni, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYeni, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSil, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnListe, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDetayBilgi, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnIlk, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnOnceki, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSonraki, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSon), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 0
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemInMenuAppearance.Normal.ForeColor = System.Drawing.Color.Navy
        Me.btnKaydet.ItemInMenuAppearance.Normal.Options.UseForeColor = True
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        '
        'btnKaydetYeni
        '
        Me.btnKaydetYeni.Caption = "Kaydet && Yeni"
        Me.btnKaydetYeni.Id = 13
        Me.btnKaydetYeni.ImageOptions.Image = CType(resources.GetObject("btnKaydetYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydetYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydetYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydetYeni.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2 Or System.Windows.Forms.Keys.Shift)
        Me.btnKaydetYeni.Name = "btnKaydetYeni"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 10
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeni.ItemInMenuAppearance.Normal.ForeColor = System.Drawing.Color.Navy
        Me.btnYeni.ItemInMenuAppearance.Normal.Options.UseForeColor = True
        Me.btnYeni.Name = "btnYeni"
        '
        'btnSil
        '
        Me.btnSil.Caption = "Sil"
        Me.btnSil.Id = 1
        Me.btnSil.ImageOptions.Image = CType(resources.GetObject("btnSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSil.ImageOptions.LargeImage = CType(resources.GetObject("btnSil.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSil.ItemInMenuAppearance.Normal.ForeColor = System.Drawing.Color.Navy
        Me.btnSil.ItemInMenuAppearance.Normal.Options.UseForeColor = True
        Me.btnSil.Name = "btnSil"
        '
        'btnListe
        '
        Me.btnListe.Caption = "Liste"
        Me.btnListe.Id = 6
        Me.btnListe.ImageOptions.Image = CType(resources.GetObject("btnListe.ImageOptions.Image"), System.Drawing.Image)
        Me.btnListe.ImageOptions.LargeImage = CType(resources.GetObject("btnListe.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnListe.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.btnListe.Name = "btnListe"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 20
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("btnYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'btnDetayBilgi
        '
        Me.btnDetayBilgi.Caption = "Detay Bilgi"
        Me.btnDetayBilgi.Id = 8
        Me.btnDetayBilgi.ImageOptions.Image = CType(resources.GetObject("btnDetayBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDetayBilgi.ImageOptions.LargeImage = CType(resources.GetObject("btnDetayBilgi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDetayBilgi.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKasaDefteri, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKayitBilgisi)})
        Me.btnDetayBilgi.Name = "btnDetayBilgi"
        '
        'btnKasaDefteri
        '
        Me.btnKasaDefteri.Caption = "Kasa Defteri"
        Me.btnKasaDefteri.Id = 21
        Me.btnKasaDefteri.ImageOptions.Image = My.Resources.Resources.boreport2_16x16
        Me.btnKasaDefteri.ImageOptions.LargeImage = My.Resources.Resources.boreport2_32x32
        Me.btnKasaDefteri.Name = "btnKasaDefteri"
        '
        'btnKayitBilgisi
        '
        Me.btnKayitBilgisi.Caption = "Kayıt Bilgisi"
        Me.btnKayitBilgisi.Id = 9
        Me.btnKayitBilgisi.ImageOptions.Image = CType(resources.GetObject("btnKayitBilgisi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKayitBilgisi.ImageOptions.LargeImage = CType(resources.GetObject("btnKayitBilgisi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKayitBilgisi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.btnKayitBilgisi.Name = "btnKayitBilgisi"
        '
        'btnIlk
        '
        Me.btnIlk.Caption = "İlk"
        Me.btnIlk.Id = 15
        Me.btnIlk.ImageOptions.Image = CType(resources.GetObject("btnIlk.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIlk.ImageOptions.LargeImage = CType(resources.GetObject("btnIlk.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnIlk.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys))
        Me.btnIlk.Name = "btnIlk"
        '
        'btnOnceki
        '
        Me.btnOnceki.Caption = "Önceki"
        Me.btnOnceki.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Right
        Me.btnOnceki.Id = 11
        Me.btnOnceki.ImageOptions.Image = CType(resources.GetObject("btnOnceki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOnceki.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Navy
        Me.btnOnceki.ItemAppearance.Normal.Options.UseForeColor = True
        Me.btnOnceki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.btnOnceki.Name = "btnOnceki"
        '
        'btnSonraki
        '
        Me.btnSonraki.Caption = "Sonraki"
        Me.btnSonraki.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Left
        Me.btnSonraki.Id = 12
        Me.btnSonraki.ImageOptions.Image = CType(resources.GetObject("btnSonraki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSonraki.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Navy
        Me.btnSonraki.ItemAppearance.Normal.Options.UseForeColor = True
        Me.btnSonraki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.btnSonraki.Name = "btnSonraki"
        '
        'btnSon
        '
        Me.btnSon.Caption = "Son"
        Me.btnSon.Id = 14
        Me.btnSon.ImageOptions.Image = CType(resources.GetObject("btnSon.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSon.ImageOptions.LargeImage = CType(resources.GetObject("btnSon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSon.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys))
        Me.btnSon.Name = "btnSon"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 2
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.FloatLocation = New System.Drawing.Point(1099, 227)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYeniHareket, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnHareketDuzenle, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYenile, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar2.Text = "Custom 3"
        '
        'btnYeniHareket
        '
        Me.btnYeniHareket.Caption = "Yeni"
        Me.btnYeniHareket.Id = 16
        Me.btnYeniHareket.ImageOptions.Image = CType(resources.GetObject("btnYeniHareket.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniHareket.ImageOptions.LargeImage = CType(resources.GetObject("btnYeniHareket.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeniHareket.Name = "btnYeniHareket"
        '
        'btnHareketDuzenle
        '
        Me.btnHareketDuzenle.Caption = "Düzenle"
        Me.btnHareketDuzenle.Id = 17
        Me.btnHareketDuzenle.ImageOptions.Image = CType(resources.GetObject("btnHareketDuzenle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHareketDuzenle.ImageOptions.LargeImage = CType(resources.GetObject("btnHareketDuzenle.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnHareketDuzenle.Name = "btnHareketDuzenle"
        '
        'btnYenile
        '
        Me.btnYenile.Caption = "Yenile"
        Me.btnYenile.Id = 18
        Me.btnYenile.ImageOptions.Image = CType(resources.GetObject("btnYenile.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYenile.ImageOptions.LargeImage = CType(resources.GetObject("btnYenile.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYenile.Name = "btnYenile"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 19
        Me.btnDisaVer.ImageOptions.Image = CType(resources.GetObject("btnDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(711, 23)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1357, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 732)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1357, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 708)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1357, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 708)
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Görüntüle"
        Me.BarButtonItem4.Id = 4
        Me.BarButtonItem4.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Yazdır"
        Me.BarButtonItem5.Id = 5
        Me.BarButtonItem5.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Id = 7
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'txtkasencok
        '
        Me.txtkasencok.EnterMoveNextControl = True
        Me.txtkasencok.Location = New System.Drawing.Point(133, 134)
        Me.txtkasencok.Name = "txtkasencok"
        Me.txtkasencok.Properties.DisplayFormat.FormatString = "n2"
        Me.txtkasencok.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasencok.Properties.EditFormat.FormatString = "n2"
        Me.txtkasencok.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasencok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtkasencok.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtkasencok.Properties.MaskSettings.Set("mask", "n2")
        Me.txtkasencok.Properties.NullText = "0"
        Me.txtkasencok.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtkasencok.Size = New System.Drawing.Size(155, 20)
        Me.txtkasencok.TabIndex = 4
        '
        'txtkasenaz
        '
        Me.txtkasenaz.EnterMoveNextControl = True
        Me.txtkasenaz.Location = New System.Drawing.Point(133, 108)
        Me.txtkasenaz.Name = "txtkasenaz"
        Me.txtkasenaz.Properties.DisplayFormat.FormatString = "n2"
        Me.txtkasenaz.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasenaz.Properties.EditFormat.FormatString = "n2"
        Me.txtkasenaz.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasenaz.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtkasenaz.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtkasenaz.Properties.MaskSettings.Set("mask", "n2")
        Me.txtkasenaz.Properties.NullText = "0"
        Me.txtkasenaz.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtkasenaz.Size = New System.Drawing.Size(155, 20)
        Me.txtkasenaz.TabIndex = 3
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.AppearancePage.Header.ForeColor = System.Drawing.Color.Navy
        Me.XtraTabControl1.AppearancePage.Header.Options.UseForeColor = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 23)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabBakiyeBilgi
        Me.XtraTabControl1.Size = New System.Drawing.Size(713, 683)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabBakiyeBilgi, Me.tabHareket})
        '
        'tabBakiyeBilgi
        '
        Me.tabBakiyeBilgi.Appearance.Header.ForeColor = System.Drawing.Color.Black
        Me.tabBakiyeBilgi.Appearance.Header.Options.UseForeColor = True
        Me.tabBakiyeBilgi.Controls.Add(Me.SplitContainerControl1)
        Me.tabBakiyeBilgi.ImageOptions.Image = CType(resources.GetObject("tabBakiyeBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.tabBakiyeBilgi.Name = "tabBakiyeBilgi"
        Me.tabBakiyeBilgi.Size = New System.Drawing.Size(711, 655)
        Me.tabBakiyeBilgi.Text = "Bakiye Bilgileri"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PivotGridControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(711, 655)
        Me.SplitContainerControl1.SplitterPosition = 255
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridViewKasaBakiye
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(711, 255)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKasaBakiye})
        '
        'GridViewKasaBakiye
        '
        Me.GridViewKasaBakiye.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewKasaBakiye.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridViewKasaBakiye.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewKasaBakiye.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewKasaBakiye.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKasaBakiye.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKasaBakiye.ColumnPanelRowHeight = 35
        Me.GridViewKasaBakiye.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14})
        Me.GridViewKasaBakiye.GridControl = Me.GridControl1
        Me.GridViewKasaBakiye.Name = "GridViewKasaBakiye"
        Me.GridViewKasaBakiye.OptionsBehavior.Editable = False
        Me.GridViewKasaBakiye.OptionsBehavior.ReadOnly = True
        Me.GridViewKasaBakiye.OptionsCustomization.AllowFilter = False
        Me.GridViewKasaBakiye.OptionsCustomization.AllowGroup = False
        Me.GridViewKasaBakiye.OptionsCustomization.AllowSort = False
        Me.GridViewKasaBakiye.OptionsView.ColumnAutoWidth = False
        Me.GridViewKasaBakiye.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKasaBakiye.OptionsView.RowAutoHeight = True
        Me.GridViewKasaBakiye.OptionsView.ShowGroupPanel = False
        Me.GridViewKasaBakiye.OptionsView.ShowIndicator = False
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Para Birimi"
        Me.GridColumn11.FieldName = "KASDOVKOD"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 0
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Borç Toplamı"
        Me.GridColumn12.DisplayFormat.FormatString = "N2"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn12.FieldName = "BORC"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 1
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Alacak Toplamı"
        Me.GridColumn13.DisplayFormat.FormatString = "N2"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "ALACAK"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Bakiye"
        Me.GridColumn14.DisplayFormat.FormatString = "N2"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn14.FieldName = "BAKIYE1"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 3
        '
        'PivotGridControl1
        '
        Me.PivotGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl1.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.PivotGridField1, Me.PivotGridField2, Me.PivotGridField3, Me.PivotGridField4})
        Me.PivotGridControl1.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl1.Name = "PivotGridControl1"
        Me.PivotGridControl1.OptionsData.DataProcessingEngine = DevExpress.XtraPivotGrid.PivotDataProcessingEngine.Optimized
        Me.PivotGridControl1.OptionsView.ShowFilterHeaders = False
        Me.PivotGridControl1.Size = New System.Drawing.Size(711, 390)
        Me.PivotGridControl1.TabIndex = 0
        '
        'PivotGridField1
        '
        Me.PivotGridField1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField1.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField1.Appearance.Header.Options.UseFont = True
        Me.PivotGridField1.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField1.AreaIndex = 1
        Me.PivotGridField1.Caption = "Ay"
        Me.PivotGridField1.FieldName = "AY"
        Me.PivotGridField1.Name = "PivotGridField1"
        '
        'PivotGridField2
        '
        Me.PivotGridField2.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField2.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField2.Appearance.Header.Options.UseFont = True
        Me.PivotGridField2.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField2.AreaIndex = 0
        Me.PivotGridField2.Caption = "Yıl"
        Me.PivotGridField2.FieldName = "YIL"
        Me.PivotGridField2.Name = "PivotGridField2"
        '
        'PivotGridField3
        '
        Me.PivotGridField3.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField3.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField3.Appearance.Header.Options.UseFont = True
        Me.PivotGridField3.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField3.AreaIndex = 0
        Me.PivotGridField3.Caption = "Borç"
        Me.PivotGridField3.CellFormat.FormatString = "n2"
        Me.PivotGridField3.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField3.FieldName = "BORC"
        Me.PivotGridField3.Name = "PivotGridField3"
        '
        'PivotGridField4
        '
        Me.PivotGridField4.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField4.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField4.Appearance.Header.Options.UseFont = True
        Me.PivotGridField4.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField4.AreaIndex = 1
        Me.PivotGridField4.Caption = "Alacak"
        Me.PivotGridField4.CellFormat.FormatString = "n2"
        Me.PivotGridField4.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4.FieldName = "ALACAK"
        Me.PivotGridField4.Name = "PivotGridField4"
        '
        'tabHareket
        '
        Me.tabHareket.Appearance.Header.ForeColor = System.Drawing.Color.Black
        Me.tabHareket.Appearance.Header.Options.UseForeColor = True
        Me.tabHareket.Controls.Add(Me.GridControl2)
        Me.tabHareket.Controls.Add(Me.StandaloneBarDockControl1)
        Me.tabHareket.ImageOptions.Image = CType(resources.GetObject("tabHareket.ImageOptions.Image"), System.Drawing.Image)
        Me.tabHareket.Name = "tabHareket"
        Me.tabHareket.Size = New System.Drawing.Size(711, 655)
        Me.tabHareket.Text = "Hareket Listesi"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 23)
        Me.GridControl2.MainView = Me.GridViewKasaHareket
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secGCFLAGMuh})
        Me.GridControl2.Size = New System.Drawing.Size(711, 632)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKasaHareket})
        '
        'GridViewKasaHareket
        '
        Me.GridViewKasaHareket.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewKasaHareket.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridViewKasaHareket.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewKasaHareket.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewKasaHareket.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKasaHareket.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKasaHareket.ColumnPanelRowHeight = 35
        Me.GridViewKasaHareket.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn15, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn8, Me.GridColumn7, Me.GridColumn9, Me.GridColumn10})
        Me.GridViewKasaHareket.GridControl = Me.GridControl2
        Me.GridViewKasaHareket.Name = "GridViewKasaHareket"
        Me.GridViewKasaHareket.OptionsBehavior.Editable = False
        Me.GridViewKasaHareket.OptionsBehavior.ReadOnly = True
        Me.GridViewKasaHareket.OptionsView.ColumnAutoWidth = False
        Me.GridViewKasaHareket.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKasaHareket.OptionsView.RowAutoHeight = True
        Me.GridViewKasaHareket.OptionsView.ShowFooter = True
        Me.GridViewKasaHareket.OptionsView.ShowGroupPanel = False
        Me.GridViewKasaHareket.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tarih"
        Me.GridColumn1.FieldName = "KASHARTAR"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "KASHARTAR", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ref.No"
        Me.GridColumn2.FieldName = "KASHARREFNO"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "İşlem Cinsi"
        Me.GridColumn3.FieldName = "KASHARISTIPKOD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Fiş Tipi"
        Me.GridColumn15.FieldName = "KASFTKOD"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Cari Kod"
        Me.GridColumn4.FieldName = "KASHARCARKOD"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Cari Ünvan"
        Me.GridColumn5.FieldName = "KASHARCARUNVAN"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Açıklama"
        Me.GridColumn6.FieldName = "KASHARACIKLAMA"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Borç / Alacak"
        Me.GridColumn8.ColumnEdit = Me.secGCFLAGMuh
        Me.GridColumn8.FieldName = "KASHARGCFLAG"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        '
        'secGCFLAGMuh
        '
        Me.secGCFLAGMuh.AutoHeight = False
        Me.secGCFLAGMuh.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.secGCFLAGMuh.Name = "secGCFLAGMuh"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Tutar"
        Me.GridColumn7.DisplayFormat.FormatString = "n2"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "KASHARTUTAR"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASHARTUTAR", "{0:n2}")})
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 8
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Döviz Kodu"
        Me.GridColumn9.FieldName = "KASHARDOVKOD"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 9
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Döviz Tutarı"
        Me.GridColumn10.DisplayFormat.FormatString = "n2"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "KASHARDOVTUTAR"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASHARDOVTUTAR", "{0:n2}")})
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 10
        '
        'GroupControl6
        '
        Me.GroupControl6.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl6.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl6.Controls.Add(Me.lblacik1)
        Me.GroupControl6.Controls.Add(Me.txtkasacik1)
        Me.GroupControl6.Controls.Add(Me.txtkasacik5)
        Me.GroupControl6.Controls.Add(Me.lblacik2)
        Me.GroupControl6.Controls.Add(Me.lblacik5)
        Me.GroupControl6.Controls.Add(Me.txtkasacik2)
        Me.GroupControl6.Controls.Add(Me.txtkasacik4)
        Me.GroupControl6.Controls.Add(Me.lblacik3)
        Me.GroupControl6.Controls.Add(Me.lblacik4)
        Me.GroupControl6.Controls.Add(Me.txtkasacik3)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 495)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(640, 213)
        Me.GroupControl6.TabIndex = 9
        Me.GroupControl6.Text = "Açıklamalar"
        '
        'lblacik1
        '
        Me.lblacik1.Location = New System.Drawing.Point(14, 32)
        Me.lblacik1.Name = "lblacik1"
        Me.lblacik1.Size = New System.Drawing.Size(50, 13)
        Me.lblacik1.TabIndex = 8
        Me.lblacik1.Text = "Açıklama 1"
        '
        'txtkasacik1
        '
        Me.txtkasacik1.EnterMoveNextControl = True
        Me.txtkasacik1.Location = New System.Drawing.Point(100, 29)
        Me.txtkasacik1.MenuManager = Me.BarManager1
        Me.txtkasacik1.Name = "txtkasacik1"
        Me.txtkasacik1.Properties.MaxLength = 80
        Me.txtkasacik1.Size = New System.Drawing.Size(532, 20)
        Me.txtkasacik1.TabIndex = 0
        '
        'txtkasacik5
        '
        Me.txtkasacik5.EnterMoveNextControl = True
        Me.txtkasacik5.Location = New System.Drawing.Point(100, 133)
        Me.txtkasacik5.Name = "txtkasacik5"
        Me.txtkasacik5.Properties.MaxLength = 80
        Me.txtkasacik5.Size = New System.Drawing.Size(532, 20)
        Me.txtkasacik5.TabIndex = 4
        '
        'lblacik2
        '
        Me.lblacik2.Location = New System.Drawing.Point(14, 58)
        Me.lblacik2.Name = "lblacik2"
        Me.lblacik2.Size = New System.Drawing.Size(50, 13)
        Me.lblacik2.TabIndex = 7
        Me.lblacik2.Text = "Açıklama 2"
        '
        'lblacik5
        '
        Me.lblacik5.Location = New System.Drawing.Point(14, 136)
        Me.lblacik5.Name = "lblacik5"
        Me.lblacik5.Size = New System.Drawing.Size(50, 13)
        Me.lblacik5.TabIndex = 4
        Me.lblacik5.Text = "Açıklama 5"
        '
        'txtkasacik2
        '
        Me.txtkasacik2.EnterMoveNextControl = True
        Me.txtkasacik2.Location = New System.Drawing.Point(100, 55)
        Me.txtkasacik2.Name = "txtkasacik2"
        Me.txtkasacik2.Properties.MaxLength = 80
        Me.txtkasacik2.Size = New System.Drawing.Size(532, 20)
        Me.txtkasacik2.TabIndex = 1
        '
        'txtkasacik4
        '
        Me.txtkasacik4.EnterMoveNextControl = True
        Me.txtkasacik4.Location = New System.Drawing.Point(100, 107)
        Me.txtkasacik4.Name = "txtkasacik4"
        Me.txtkasacik4.Properties.MaxLength = 80
        Me.txtkasacik4.Size = New System.Drawing.Size(532, 20)
        Me.txtkasacik4.TabIndex = 3
        '
        'lblacik3
        '
        Me.lblacik3.Location = New System.Drawing.Point(14, 84)
        Me.lblacik3.Name = "lblacik3"
        Me.lblacik3.Size = New System.Drawing.Size(50, 13)
        Me.lblacik3.TabIndex = 6
        Me.lblacik3.Text = "Açıklama 3"
        '
        'lblacik4
        '
        Me.lblacik4.Location = New System.Drawing.Point(14, 110)
        Me.lblacik4.Name = "lblacik4"
        Me.lblacik4.Size = New System.Drawing.Size(50, 13)
        Me.lblacik4.TabIndex = 5
        Me.lblacik4.Text = "Açıklama 4"
        '
        'txtkasacik3
        '
        Me.txtkasacik3.EnterMoveNextControl = True
        Me.txtkasacik3.Location = New System.Drawing.Point(100, 81)
        Me.txtkasacik3.Name = "txtkasacik3"
        Me.txtkasacik3.Properties.MaxLength = 80
        Me.txtkasacik3.Size = New System.Drawing.Size(532, 20)
        Me.txtkasacik3.TabIndex = 2
        '
        'PanelControl5
        '
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Controls.Add(Me.GroupControl3)
        Me.PanelControl5.Controls.Add(Me.GroupControl2)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(0, 385)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(640, 110)
        Me.PanelControl5.TabIndex = 8
        '
        'PanelControl4
        '
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.GroupControl5)
        Me.PanelControl4.Controls.Add(Me.GroupControl4)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(0, 220)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(640, 165)
        Me.PanelControl4.TabIndex = 7
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.txtkassevno)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.txtdurum)
        Me.GroupControl1.Controls.Add(Me.txtkasadi)
        Me.GroupControl1.Controls.Add(Me.txtkasadi2)
        Me.GroupControl1.Controls.Add(Me.txtkasadi3)
        Me.GroupControl1.Controls.Add(Me.txtkasyetkili)
        Me.GroupControl1.Controls.Add(Me.txtkasyetkili2)
        Me.GroupControl1.Controls.Add(Me.txtkasyetkili3)
        Me.GroupControl1.Controls.Add(Me.txtkasmuhkodu)
        Me.GroupControl1.Controls.Add(Me.txtkaskod)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(640, 220)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "GroupControl1"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(13, 166)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl9.TabIndex = 15
        Me.LabelControl9.Text = "Yetkili 3"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(13, 140)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl8.TabIndex = 14
        Me.LabelControl8.Text = "Yetkili 2"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(13, 114)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Yetkili"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(13, 88)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl4.TabIndex = 12
        Me.LabelControl4.Text = "Kasa Adı 3"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 62)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Kasa Adı 2"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(13, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Kasa Adı"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Kasa Kodu"
        '
        'txtkassevno
        '
        Me.txtkassevno.Enabled = False
        Me.txtkassevno.EnterMoveNextControl = True
        Me.txtkassevno.Location = New System.Drawing.Point(525, 191)
        Me.txtkassevno.Name = "txtkassevno"
        Me.txtkassevno.Properties.ReadOnly = True
        Me.txtkassevno.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtkassevno.Size = New System.Drawing.Size(107, 20)
        Me.txtkassevno.TabIndex = 8
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(471, 194)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl7.TabIndex = 2
        Me.LabelControl7.Text = "Seviye No"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(13, 192)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl6.TabIndex = 3
        Me.LabelControl6.Text = "Muhasebe Kodu"
        '
        'txtdurum
        '
        Me.txtdurum.EditValue = "Yeni Kart"
        Me.txtdurum.Enabled = False
        Me.txtdurum.EnterMoveNextControl = True
        Me.txtdurum.Location = New System.Drawing.Point(400, 7)
        Me.txtdurum.Name = "txtdurum"
        Me.txtdurum.Size = New System.Drawing.Size(65, 20)
        Me.txtdurum.TabIndex = 1
        '
        'txtkasmuhkodu
        '
        Me.txtkasmuhkodu.EnterMoveNextControl = True
        Me.txtkasmuhkodu.Location = New System.Drawing.Point(100, 189)
        Me.txtkasmuhkodu.Name = "txtkasmuhkodu"
        Me.txtkasmuhkodu.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasmuhkodu.Properties.Appearance.Options.UseBackColor = True
        EditorButtonImageOptions12.Image = CType(resources.GetObject("EditorButtonImageOptions12.Image"), System.Drawing.Image)
        ToolTipItem1.Text = "Muhasebe Hesap Kartı Bilgisi "
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.txtkasmuhkodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, SuperToolTip1, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkasmuhkodu.Properties.MaxLength = 40
        Me.txtkasmuhkodu.Size = New System.Drawing.Size(294, 24)
        Me.txtkasmuhkodu.TabIndex = 7
        '
        'txtkaskod
        '
        Me.txtkaskod.EnterMoveNextControl = True
        Me.txtkaskod.Location = New System.Drawing.Point(100, 7)
        Me.txtkaskod.Name = "txtkaskod"
        Me.txtkaskod.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkaskod.Properties.Appearance.Options.UseBackColor = True
        Me.txtkaskod.Properties.AutoHeight = False
        EditorButtonImageOptions13.Image = CType(resources.GetObject("EditorButtonImageOptions13.Image"), System.Drawing.Image)
        ToolTipItem2.Text = "Kasa Listesini Görmek İçin Tıklayınız ..."
        SuperToolTip2.Items.Add(ToolTipItem2)
        EditorButtonImageOptions14.Image = My.Resources.Resources.sonstokgun16
        ToolTipItem3.Text = "Son Kasa Kodunu Getir ..."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.txtkaskod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, SuperToolTip2, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, SuperToolTip3, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtkaskod.Properties.MaxLength = 40
        Me.txtkaskod.Size = New System.Drawing.Size(294, 20)
        Me.txtkaskod.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.GroupControl6)
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl1.Location = New System.Drawing.Point(0, 24)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(640, 708)
        Me.PanelControl1.TabIndex = 12
        '
        'GroupControl7
        '
        Me.GroupControl7.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl7.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl7.Controls.Add(Me.XtraTabControl1)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl7.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(717, 708)
        Me.GroupControl7.TabIndex = 0
        Me.GroupControl7.Text = "Kasa Detay Bilgileri"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.GroupControl7)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(640, 24)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(717, 708)
        Me.PanelControl2.TabIndex = 18
        '
        'FrmKasaKarti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1357, 732)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("FrmKasaKarti.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmKasaKarti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Kartı"
        CType(Me.txtkasyetkili3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasyetkili2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasyetkili.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasadi3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasadi2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasadi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtkasdovkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasdovtur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.txtkassontahsiltar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkassontahsiltar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkassontediyetar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkassontediyetar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkassononaytar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkassononaytar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtkasozkod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasozkod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasozkod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasozkod4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasozkod5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.txtkastarkontrol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkastersbak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkascalflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasencok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasenaz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabBakiyeBilgi.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKasaBakiye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHareket.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKasaHareket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secGCFLAGMuh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.GroupControl6.PerformLayout()
        CType(Me.txtkasacik1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasacik5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasacik2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasacik4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasacik3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtkassevno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtdurum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasmuhkodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkaskod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
