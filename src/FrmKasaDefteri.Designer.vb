<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmKasaDefteri
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaDefteri))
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtTarih = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKasKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKasAdı = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewKasaDefter = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colKASHARTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARTIPI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secFisTipi = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colKASHARKAYNAK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKaynakModul = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colKASHARKAYONC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASKARSIKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARKASKARSIADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARSIRANO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARISTIPKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMUHKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMUHADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHAREVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARACIKLAMA3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISACIKLAMA1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISACIKLAMA3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARMASMER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISEVRAKNO1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISEVRAKNO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFISEVRAKNO3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARDOVKUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBORC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colALACAK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDOVBORC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDOVALACAK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASHARDOVTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASOZKOD4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASOZKOD5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnListele = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTemizle = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKasKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKasAdı.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKasaDefter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secFisTipi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKaynakModul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.txtTarih)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.txtKasKod)
        Me.GroupControl1.Controls.Add(Me.txtKasAdı)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 24)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1490, 118)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Kriterler"
        '
        'txtTarih
        '
        Me.txtTarih.EditValue = Nothing
        Me.txtTarih.EnterMoveNextControl = True
        Me.txtTarih.Location = New System.Drawing.Point(102, 34)
        Me.txtTarih.Name = "txtTarih"
        Me.txtTarih.Properties.AutoHeight = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Size = New System.Drawing.Size(172, 20)
        Me.txtTarih.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(20, 89)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "Kasa Adı"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(20, 63)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Kasa Kodu"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 37)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Tarih"
        '
        'txtKasKod
        '
        Me.txtKasKod.EnterMoveNextControl = True
        Me.txtKasKod.Location = New System.Drawing.Point(102, 60)
        Me.txtKasKod.Name = "txtKasKod"
        Me.txtKasKod.Properties.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtKasKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtKasKod.Size = New System.Drawing.Size(172, 20)
        Me.txtKasKod.TabIndex = 1
        '
        'txtKasAdı
        '
        Me.txtKasAdı.Enabled = False
        Me.txtKasAdı.EnterMoveNextControl = True
        Me.txtKasAdı.Location = New System.Drawing.Point(102, 86)
        Me.txtKasAdı.Name = "txtKasAdı"
        Me.txtKasAdı.Properties.AutoHeight = False
        Me.txtKasAdı.Size = New System.Drawing.Size(172, 20)
        Me.txtKasAdı.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.GridControl1)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 142)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1490, 440)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Detay"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 23)
        Me.GridControl1.MainView = Me.GridViewKasaDefter
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secKaynakModul, Me.secFisTipi})
        Me.GridControl1.Size = New System.Drawing.Size(1486, 415)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKasaDefter})
        '
        'GridViewKasaDefter
        '
        Me.GridViewKasaDefter.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKasaDefter.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKasaDefter.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKASHARTAR, Me.colKASHARREFNO, Me.colKASHARTIPI, Me.colKASHARKAYNAK, Me.colKASHARKAYONC, Me.colKASHARKASKOD, Me.colKASHARKASADI, Me.colKASHARKASKARSIKOD, Me.colKASHARKASKARSIADI, Me.colKASHARSIRANO, Me.colKASHARISTIPKOD, Me.colKASHARCARKOD, Me.colKASHARCARUNVAN, Me.colKASHARMUHKOD, Me.colKASHARMUHADI, Me.colKASHAREVRAKNO, Me.colKASHARACIKLAMA, Me.colKASHARACIKLAMA1, Me.colKASHARACIKLAMA2, Me.colKASHARACIKLAMA3, Me.colKASHAROZKOD, Me.colKASFISOZKOD1, Me.colKASFISOZKOD2, Me.colKASFISOZKOD3, Me.colKASFISACIKLAMA1, Me.colKASFISACIKLAMA2, Me.colKASFISACIKLAMA3, Me.colKASHARMASMER, Me.colKASFISEVRAKNO1, Me.colKASFISEVRAKNO2, Me.colKASFISEVRAKNO3, Me.colKASHARDOVKOD, Me.colKASHARDOVKUR, Me.colBORC, Me.colALACAK, Me.colDOVBORC, Me.colDOVALACAK, Me.colKASHARDOVTUR, Me.colKASOZKOD1, Me.colKASOZKOD2, Me.colKASOZKOD3, Me.colKASOZKOD4, Me.colKASOZKOD5, Me.GridColumn3, Me.GridColumn4})
        Me.GridViewKasaDefter.GridControl = Me.GridControl1
        Me.GridViewKasaDefter.Name = "GridViewKasaDefter"
        Me.GridViewKasaDefter.OptionsBehavior.Editable = False
        Me.GridViewKasaDefter.OptionsView.ColumnAutoWidth = False
        Me.GridViewKasaDefter.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKasaDefter.OptionsView.ShowAutoFilterRow = True
        Me.GridViewKasaDefter.OptionsView.ShowFooter = True
        Me.GridViewKasaDefter.OptionsView.ShowGroupPanel = False
        '
        'colKASHARTAR
        '
        Me.colKASHARTAR.Caption = "Tarih"
        Me.colKASHARTAR.FieldName = "KASHARTAR"
        Me.colKASHARTAR.Name = "colKASHARTAR"
        Me.colKASHARTAR.Visible = True
        Me.colKASHARTAR.VisibleIndex = 0
        '
        'colKASHARREFNO
        '
        Me.colKASHARREFNO.Caption = "Ref. No"
        Me.colKASHARREFNO.FieldName = "KASHARREFNO"
        Me.colKASHARREFNO.Name = "colKASHARREFNO"
        Me.colKASHARREFNO.Visible = True
        Me.colKASHARREFNO.VisibleIndex = 1
        '
        'colKASHARTIPI
        '
        Me.colKASHARTIPI.Caption = "Hareket Tipi"
        Me.colKASHARTIPI.ColumnEdit = Me.secFisTipi
        Me.colKASHARTIPI.FieldName = "KASHARTIPI"
        Me.colKASHARTIPI.Name = "colKASHARTIPI"
        Me.colKASHARTIPI.Visible = True
        Me.colKASHARTIPI.VisibleIndex = 3
        '
        'secFisTipi
        '
        Me.secFisTipi.AutoHeight = False
        Me.secFisTipi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secFisTipi.Name = "secFisTipi"
        '
        'colKASHARKAYNAK
        '
        Me.colKASHARKAYNAK.Caption = "Kaynak Modül"
        Me.colKASHARKAYNAK.ColumnEdit = Me.secKaynakModul
        Me.colKASHARKAYNAK.FieldName = "KASHARKAYNAK"
        Me.colKASHARKAYNAK.Name = "colKASHARKAYNAK"
        Me.colKASHARKAYNAK.Visible = True
        Me.colKASHARKAYNAK.VisibleIndex = 4
        '
        'secKaynakModul
        '
        Me.secKaynakModul.AutoHeight = False
        Me.secKaynakModul.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKaynakModul.Name = "secKaynakModul"
        '
        'colKASHARKAYONC
        '
        Me.colKASHARKAYONC.Caption = "Kayıt Önceliği"
        Me.colKASHARKAYONC.FieldName = "KASHARKAYONC"
        Me.colKASHARKAYONC.Name = "colKASHARKAYONC"
        Me.colKASHARKAYONC.Visible = True
        Me.colKASHARKAYONC.VisibleIndex = 5
        '
        'colKASHARKASKOD
        '
        Me.colKASHARKASKOD.Caption = "Kasa Kodu"
        Me.colKASHARKASKOD.FieldName = "KASHARKASKOD"
        Me.colKASHARKASKOD.Name = "colKASHARKASKOD"
        Me.colKASHARKASKOD.Visible = True
        Me.colKASHARKASKOD.VisibleIndex = 6
        '
        'colKASHARKASADI
        '
        Me.colKASHARKASADI.Caption = "Kasa Adı"
        Me.colKASHARKASADI.FieldName = "KASHARKASADI"
        Me.colKASHARKASADI.Name = "colKASHARKASADI"
        Me.colKASHARKASADI.Visible = True
        Me.colKASHARKASADI.VisibleIndex = 7
        '
        'colKASHARKASKARSIKOD
        '
        Me.colKASHARKASKARSIKOD.Caption = "Karşı Kasa Kodu"
        Me.colKASHARKASKARSIKOD.FieldName = "KASHARKASKARSIKOD"
        Me.colKASHARKASKARSIKOD.Name = "colKASHARKASKARSIKOD"
        Me.colKASHARKASKARSIKOD.Visible = True
        Me.colKASHARKASKARSIKOD.VisibleIndex = 8
        '
        'colKASHARKASKARSIADI
        '
        Me.colKASHARKASKARSIADI.Caption = "Karşı Kasa Adı"
        Me.colKASHARKASKARSIADI.FieldName = "KASHARKASKARSIADI"
        Me.colKASHARKASKARSIADI.Name = "colKASHARKASKARSIADI"
        Me.colKASHARKASKARSIADI.Visible = True
        Me.colKASHARKASKARSIADI.VisibleIndex = 9
        '
        'colKASHARSIRANO
        '
        Me.colKASHARSIRANO.Caption = "Sıra No"
        Me.colKASHARSIRANO.FieldName = "KASHARSIRANO"
        Me.colKASHARSIRANO.Name = "colKASHARSIRANO"
        Me.colKASHARSIRANO.Visible = True
        Me.colKASHARSIRANO.VisibleIndex = 21
        '
        'colKASHARISTIPKOD
        '
        Me.colKASHARISTIPKOD.Caption = "İşlem Tipi"
        Me.colKASHARISTIPKOD.FieldName = "KASHARISTIPKOD"
        Me.colKASHARISTIPKOD.Name = "colKASHARISTIPKOD"
        Me.colKASHARISTIPKOD.Visible = True
        Me.colKASHARISTIPKOD.VisibleIndex = 2
        '
        'colKASHARCARKOD
        '
        Me.colKASHARCARKOD.Caption = "Cari Kod"
        Me.colKASHARCARKOD.FieldName = "KASHARCARKOD"
        Me.colKASHARCARKOD.Name = "colKASHARCARKOD"
        Me.colKASHARCARKOD.Visible = True
        Me.colKASHARCARKOD.VisibleIndex = 10
        '
        'colKASHARCARUNVAN
        '
        Me.colKASHARCARUNVAN.Caption = "Cari Ünvan"
        Me.colKASHARCARUNVAN.FieldName = "KASHARCARUNVAN"
        Me.colKASHARCARUNVAN.Name = "colKASHARCARUNVAN"
        Me.colKASHARCARUNVAN.Visible = True
        Me.colKASHARCARUNVAN.VisibleIndex = 11
        '
        'colKASHARMUHKOD
        '
        Me.colKASHARMUHKOD.Caption = "Muhasebe Kodu"
        Me.colKASHARMUHKOD.FieldName = "KASHARMUHKOD"
        Me.colKASHARMUHKOD.Name = "colKASHARMUHKOD"
        Me.colKASHARMUHKOD.Visible = True
        Me.colKASHARMUHKOD.VisibleIndex = 22
        '
        'colKASHARMUHADI
        '
        Me.colKASHARMUHADI.Caption = "Muhasebe Adı"
        Me.colKASHARMUHADI.FieldName = "KASHARMUHADI"
        Me.colKASHARMUHADI.Name = "colKASHARMUHADI"
        Me.colKASHARMUHADI.Visible = True
        Me.colKASHARMUHADI.VisibleIndex = 23
        '
        'colKASHAREVRAKNO
        '
        Me.colKASHAREVRAKNO.Caption = "Evrak No"
        Me.colKASHAREVRAKNO.FieldName = "KASHAREVRAKNO"
        Me.colKASHAREVRAKNO.Name = "colKASHAREVRAKNO"
        Me.colKASHAREVRAKNO.Visible = True
        Me.colKASHAREVRAKNO.VisibleIndex = 24
        '
        'colKASHARACIKLAMA
        '
        Me.colKASHARACIKLAMA.Caption = "Açıklama"
        Me.colKASHARACIKLAMA.FieldName = "KASHARACIKLAMA"
        Me.colKASHARACIKLAMA.Name = "colKASHARACIKLAMA"
        Me.colKASHARACIKLAMA.Visible = True
        Me.colKASHARACIKLAMA.VisibleIndex = 25
        '
        'colKASHARACIKLAMA1
        '
        Me.colKASHARACIKLAMA1.Caption = "Açıklama 1"
        Me.colKASHARACIKLAMA1.FieldName = "KASHARACIKLAMA1"
        Me.colKASHARACIKLAMA1.Name = "colKASHARACIKLAMA1"
        Me.colKASHARACIKLAMA1.Visible = True
        Me.colKASHARACIKLAMA1.VisibleIndex = 26
        '
        'colKASHARACIKLAMA2
        '
        Me.colKASHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colKASHARACIKLAMA2.FieldName = "KASHARACIKLAMA2"
        Me.colKASHARACIKLAMA2.Name = "colKASHARACIKLAMA2"
        Me.colKASHARACIKLAMA2.Visible = True
        Me.colKASHARACIKLAMA2.VisibleIndex = 27
        '
        'colKASHARACIKLAMA3
        '
        Me.colKASHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colKASHARACIKLAMA3.FieldName = "KASHARACIKLAMA3"
        Me.colKASHARACIKLAMA3.Name = "colKASHARACIKLAMA3"
        Me.colKASHARACIKLAMA3.Visible = True
        Me.colKASHARACIKLAMA3.VisibleIndex = 28
        '
        'colKASHAROZKOD
        '
        Me.colKASHAROZKOD.Caption = "Hareket Özel Kodu"
        Me.colKASHAROZKOD.FieldName = "KASHAROZKOD"
        Me.colKASHAROZKOD.Name = "colKASHAROZKOD"
        Me.colKASHAROZKOD.Visible = True
        Me.colKASHAROZKOD.VisibleIndex = 29
        '
        'colKASFISOZKOD1
        '
        Me.colKASFISOZKOD1.Caption = "Fiş Özel Kod 1"
        Me.colKASFISOZKOD1.FieldName = "KASFISOZKOD1"
        Me.colKASFISOZKOD1.Name = "colKASFISOZKOD1"
        Me.colKASFISOZKOD1.Visible = True
        Me.colKASFISOZKOD1.VisibleIndex = 30
        '
        'colKASFISOZKOD2
        '
        Me.colKASFISOZKOD2.Caption = "Fiş Özel Kod 2"
        Me.colKASFISOZKOD2.FieldName = "KASFISOZKOD2"
        Me.colKASFISOZKOD2.Name = "colKASFISOZKOD2"
        Me.colKASFISOZKOD2.Visible = True
        Me.colKASFISOZKOD2.VisibleIndex = 31
        '
        'colKASFISOZKOD3
        '
        Me.colKASFISOZKOD3.Caption = "Fiş Özel Kod 3"
        Me.colKASFISOZKOD3.FieldName = "KASFISOZKOD3"
        Me.colKASFISOZKOD3.Name = "colKASFISOZKOD3"
        Me.colKASFISOZKOD3.Visible = True
        Me.colKASFISOZKOD3.VisibleIndex = 32
        '
        'colKASFISACIKLAMA1
        '
        Me.colKASFISACIKLAMA1.Caption = "Fiş Açıklama 1"
        Me.colKASFISACIKLAMA1.FieldName = "KASFISACIKLAMA1"
        Me.colKASFISACIKLAMA1.Name = "colKASFISACIKLAMA1"
        Me.colKASFISACIKLAMA1.Visible = True
        Me.colKASFISACIKLAMA1.VisibleIndex = 33
        '
        'colKASFISACIKLAMA2
        '
        Me.colKASFISACIKLAMA2.Caption = "Fiş Açıklama 2"
        Me.colKASFISACIKLAMA2.FieldName = "KASFISACIKLAMA2"
        Me.colKASFISACIKLAMA2.Name = "colKASFISACIKLAMA2"
        Me.colKASFISACIKLAMA2.Visible = True
        Me.colKASFISACIKLAMA2.VisibleIndex = 34
        '
        'colKASFISACIKLAMA3
        '
        Me.colKASFISACIKLAMA3.Caption = "Fiş Açıklama 3"
        Me.colKASFISACIKLAMA3.FieldName = "KASFISACIKLAMA3"
        Me.colKASFISACIKLAMA3.Name = "colKASFISACIKLAMA3"
        Me.colKASFISACIKLAMA3.Visible = True
        Me.colKASFISACIKLAMA3.VisibleIndex = 35
        '
        'colKASHARMASMER
        '
        Me.colKASHARMASMER.Caption = "Masraf Merkezi"
        Me.colKASHARMASMER.FieldName = "KASHARMASMER"
        Me.colKASHARMASMER.Name = "colKASHARMASMER"
        Me.colKASHARMASMER.Visible = True
        Me.colKASHARMASMER.VisibleIndex = 36
        '
        'colKASFISEVRAKNO1
        '
        Me.colKASFISEVRAKNO1.Caption = "Fiş Evrak No 1"
        Me.colKASFISEVRAKNO1.FieldName = "KASFISEVRAKNO1"
        Me.colKASFISEVRAKNO1.Name = "colKASFISEVRAKNO1"
        Me.colKASFISEVRAKNO1.Visible = True
        Me.colKASFISEVRAKNO1.VisibleIndex = 37
        '
        'colKASFISEVRAKNO2
        '
        Me.colKASFISEVRAKNO2.Caption = "Fiş Evrak No 2"
        Me.colKASFISEVRAKNO2.FieldName = "KASFISEVRAKNO2"
        Me.colKASFISEVRAKNO2.Name = "colKASFISEVRAKNO2"
        Me.colKASFISEVRAKNO2.Visible = True
        Me.colKASFISEVRAKNO2.VisibleIndex = 38
        '
        'colKASFISEVRAKNO3
        '
        Me.colKASFISEVRAKNO3.Caption = "Fiş Evrak No 3"
        Me.colKASFISEVRAKNO3.FieldName = "KASFISEVRAKNO3"
        Me.colKASFISEVRAKNO3.Name = "colKASFISEVRAKNO3"
        Me.colKASFISEVRAKNO3.Visible = True
        Me.colKASFISEVRAKNO3.VisibleIndex = 39
        '
        'colKASHARDOVKOD
        '
        Me.colKASHARDOVKOD.Caption = "Döviz Kodu"
        Me.colKASHARDOVKOD.FieldName = "KASHARDOVKOD"
        Me.colKASHARDOVKOD.Name = "colKASHARDOVKOD"
        Me.colKASHARDOVKOD.Visible = True
        Me.colKASHARDOVKOD.VisibleIndex = 17
        '
        'colKASHARDOVKUR
        '
        Me.colKASHARDOVKUR.Caption = "Döviz Kuru"
        Me.colKASHARDOVKUR.DisplayFormat.FormatString = "n5"
        Me.colKASHARDOVKUR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKASHARDOVKUR.FieldName = "KASHARDOVKUR"
        Me.colKASHARDOVKUR.Name = "colKASHARDOVKUR"
        Me.colKASHARDOVKUR.Visible = True
        Me.colKASHARDOVKUR.VisibleIndex = 19
        '
        'colBORC
        '
        Me.colBORC.Caption = "Borç"
        Me.colBORC.DisplayFormat.FormatString = "n2"
        Me.colBORC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colBORC.FieldName = "BORC"
        Me.colBORC.Name = "colBORC"
        Me.colBORC.Visible = True
        Me.colBORC.VisibleIndex = 12
        '
        'colALACAK
        '
        Me.colALACAK.Caption = "Alacak"
        Me.colALACAK.DisplayFormat.FormatString = "n2"
        Me.colALACAK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colALACAK.FieldName = "ALACAK"
        Me.colALACAK.Name = "colALACAK"
        Me.colALACAK.Visible = True
        Me.colALACAK.VisibleIndex = 13
        '
        'colDOVBORC
        '
        Me.colDOVBORC.Caption = "Döviz Borç"
        Me.colDOVBORC.DisplayFormat.FormatString = "n2"
        Me.colDOVBORC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDOVBORC.FieldName = "DOVBORC"
        Me.colDOVBORC.Name = "colDOVBORC"
        Me.colDOVBORC.Visible = True
        Me.colDOVBORC.VisibleIndex = 15
        '
        'colDOVALACAK
        '
        Me.colDOVALACAK.Caption = "Döviz Alacak"
        Me.colDOVALACAK.DisplayFormat.FormatString = "n2"
        Me.colDOVALACAK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDOVALACAK.FieldName = "DOVALACAK"
        Me.colDOVALACAK.Name = "colDOVALACAK"
        Me.colDOVALACAK.Visible = True
        Me.colDOVALACAK.VisibleIndex = 16
        '
        'colKASHARDOVTUR
        '
        Me.colKASHARDOVTUR.Caption = "Döviz Türü"
        Me.colKASHARDOVTUR.FieldName = "KASHARDOVTUR"
        Me.colKASHARDOVTUR.Name = "colKASHARDOVTUR"
        Me.colKASHARDOVTUR.Visible = True
        Me.colKASHARDOVTUR.VisibleIndex = 18
        '
        'colKASOZKOD1
        '
        Me.colKASOZKOD1.Caption = "Kasa Özel Kod 1"
        Me.colKASOZKOD1.FieldName = "KASOZKOD1"
        Me.colKASOZKOD1.Name = "colKASOZKOD1"
        Me.colKASOZKOD1.Visible = True
        Me.colKASOZKOD1.VisibleIndex = 40
        '
        'colKASOZKOD2
        '
        Me.colKASOZKOD2.Caption = "Kasa Özel Kod 2"
        Me.colKASOZKOD2.FieldName = "KASOZKOD2"
        Me.colKASOZKOD2.Name = "colKASOZKOD2"
        Me.colKASOZKOD2.Visible = True
        Me.colKASOZKOD2.VisibleIndex = 41
        '
        'colKASOZKOD3
        '
        Me.colKASOZKOD3.Caption = "Kasa Özel Kod 3"
        Me.colKASOZKOD3.FieldName = "KASOZKOD3"
        Me.colKASOZKOD3.Name = "colKASOZKOD3"
        Me.colKASOZKOD3.Visible = True
        Me.colKASOZKOD3.VisibleIndex = 42
        '
        'colKASOZKOD4
        '
        Me.colKASOZKOD4.Caption = "Kasa Özel Kod 4"
        Me.colKASOZKOD4.FieldName = "KASOZKOD4"
        Me.colKASOZKOD4.Name = "colKASOZKOD4"
        Me.colKASOZKOD4.Visible = True
        Me.colKASOZKOD4.VisibleIndex = 43
        '
        'colKASOZKOD5
        '
        Me.colKASOZKOD5.Caption = "Kasa Özel Kod 5"
        Me.colKASOZKOD5.FieldName = "KASOZKOD5"
        Me.colKASOZKOD5.Name = "colKASOZKOD5"
        Me.colKASOZKOD5.Visible = True
        Me.colKASOZKOD5.VisibleIndex = 44
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Bakiye"
        Me.GridColumn3.DisplayFormat.FormatString = "N2"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "BAKIYE"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 14
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Döviz Bakiye"
        Me.GridColumn4.DisplayFormat.FormatString = "N2"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "DOVBAKIYE"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 20
        '
        'GridColumn2
        '
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnListele, Me.btnTemizle, Me.btnDisaVer, Me.btnYazdir, Me.btnKapat})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 5
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnListele, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnTemizle, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.Text = "Main menu"
        '
        'btnListele
        '
        Me.btnListele.Caption = "Listele"
        Me.btnListele.Id = 0
        Me.btnListele.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.chartsshowlegend_16x16
        Me.btnListele.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.chartsshowlegend_32x32
        Me.btnListele.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnListele.Name = "btnListele"
        '
        'btnTemizle
        '
        Me.btnTemizle.Caption = "Temizle"
        Me.btnTemizle.Id = 1
        Me.btnTemizle.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.clear_16x16
        Me.btnTemizle.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.clear_32x32
        Me.btnTemizle.Name = "btnTemizle"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 2
        Me.btnDisaVer.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.exportfile_16x16
        Me.btnDisaVer.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.exportfile_32x32
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 3
        Me.btnYazdir.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.print_16x16
        Me.btnYazdir.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.print_32x32
        Me.btnYazdir.Name = "btnYazdir"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 4
        Me.btnKapat.ImageOptions.Image = Global.JalbeRex.My.Resources.Resources.close_16x16
        Me.btnKapat.ImageOptions.LargeImage = Global.JalbeRex.My.Resources.Resources.close_32x32
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1490, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 582)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1490, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 558)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1490, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 558)
        '
        'FrmKasaDefteri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1490, 582)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmKasaDefteri.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "FrmKasaDefteri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Defteri"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKasKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKasAdı.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKasaDefter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secFisTipi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKaynakModul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKasKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewKasaDefter As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARREFNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARTIPI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKAYNAK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKAYONC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASKARSIKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARKASKARSIADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARSIRANO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARISTIPKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARCARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARCARUNVAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMUHKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMUHADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHAREVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARACIKLAMA3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHAROZKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISOZKOD1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISOZKOD2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISOZKOD3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISACIKLAMA1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISACIKLAMA2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISACIKLAMA3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARMASMER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISEVRAKNO1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISEVRAKNO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFISEVRAKNO3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARDOVKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARDOVKUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBORC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colALACAK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDOVBORC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDOVALACAK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASHARDOVTUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASOZKOD1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASOZKOD2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASOZKOD3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASOZKOD4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASOZKOD5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents btnListele As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTemizle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYazdir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents secKaynakModul As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secFisTipi As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKasAdı As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtTarih As DevExpress.XtraEditors.DateEdit
End Class
