Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraBars.Docking2010.Views.Tabbed
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaFis))
        Dim EditorButtonImageOptions21 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions22 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions23 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions24 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions25 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions26 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions27 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject96 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions28 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject97 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject98 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject99 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject100 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions29 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject101 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject102 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject103 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject104 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions30 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject105 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject106 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject107 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject108 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions31 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject109 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject110 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject111 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject112 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions32 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject113 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject114 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject115 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject116 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions33 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject117 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject118 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject119 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject120 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.txtkasfiskontroltar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfiskontroltar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtkasfiskontroltar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        CType(Me.txtkasfiskontroltar.Properties.CalendarTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).UseMaskAsDisplayFormat = True
        Me.txtkasfiskontroltar.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Vista
        Me.txtkasfiskontroltar.Properties.MaskSettings.Set("mask", "d")
        CType(Me.txtkasfiskontroltar.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).UseMaskAsDisplayFormat = True
        Me.txtkasfiskontroltar.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtkasfiskontroltar.Size = New System.Drawing.Size(160, 20)
        Me.txtkasfiskontroltar.TabIndex = 37
        Me.txtkasfisonaytar.EditValue = Nothing
        Me.txtkasfisonaytar.Location = New System.Drawing.Point(216, 80)
        Me.txtkasfisonaytar.Name = "txtkasfisonaytar"
        Me.txtkasfisonaytar.Properties.AutoHeight = False
        EditorButtonImageOptions21.Image = CType(resources.GetObject("EditorButtonImageOptions21.Image"), System.Drawing.Image)
        Me.txtkasfisonaytar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions21, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisonaytar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtkasfisonaytar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtkasfisonaytar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtkasfisonaytar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfisonaytar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtkasfisonaytar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        CType(Me.txtkasfisonaytar.Properties.CalendarTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).UseMaskAsDisplayFormat = True
        Me.txtkasfisonaytar.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Vista
        Me.txtkasfisonaytar.Properties.MaskSettings.Set("mask", "d")
        CType(Me.txtkasfisonaytar.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).UseMaskAsDisplayFormat = True
        Me.txtkasfisonaytar.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtkasfisonaytar.Size = New System.Drawing.Size(160, 20)
        Me.txtkasfisonaytar.TabIndex = 38
        Me.txtkasfisonaykod.EnterMoveNextControl = True
        Me.txtkasfisonaykod.Location = New System.Drawing.Point(90, 80)
        Me.txtkasfisonaykod.Name = "txtkasfisonaykod"
        Me.txtkasfisonaykod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", 25, True, True, False, EditorButtonImageOptions22, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisonaykod.Properties.MaxLength = 40
        Me.txtkasfisonaykod.Size = New System.Drawing.Size(120, 20)
        Me.txtkasfisonaykod.TabIndex = 35
        Me.txtkasfiskontrolkod.EnterMoveNextControl = True
        Me.txtkasfiskontrolkod.Location = New System.Drawing.Point(90, 54)
        Me.txtkasfiskontrolkod.Name = "txtkasfiskontrolkod"
        Me.txtkasfiskontrolkod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", 25, True, True, False, EditorButtonImageOptions23, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfiskontrolkod.Properties.MaxLength = 40
        Me.txtkasfiskontrolkod.Size = New System.Drawing.Size(120, 20)
        Me.txtkasfiskontrolkod.TabIndex = 34
        Me.txtkasfishazkod.EnterMoveNextControl = True
        Me.txtkasfishazkod.Location = New System.Drawing.Point(90, 28)
        Me.txtkasfishazkod.MenuManager = Me.BarManager1
        Me.txtkasfishazkod.Name = "txtkasfishazkod"
        Me.txtkasfishazkod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", 25, True, True, False, EditorButtonImageOptions24, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfishazkod.Properties.MaxLength = 40
        Me.txtkasfishazkod.Size = New System.Drawing.Size(120, 20)
        Me.txtkasfishazkod.TabIndex = 33
        Me.LabelControl17.Location = New System.Drawing.Point(11, 83)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl17.TabIndex = 13
        Me.LabelControl17.Text = "Onaylayan"
        Me.LabelControl18.Location = New System.Drawing.Point(11, 57)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl18.TabIndex = 12
        Me.LabelControl18.Text = "Kontrol Eden"
        Me.LabelControl19.Location = New System.Drawing.Point(11, 31)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl19.TabIndex = 11
        Me.LabelControl19.Text = "Hazırlayan"
        Me.tabDovizBilgileri.Controls.Add(Me.txtkasfisdovtutar)
        Me.tabDovizBilgileri.Controls.Add(Me.txtkasfisdovkur)
        Me.tabDovizBilgileri.Controls.Add(Me.txtkasfisdovtar)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl23)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl24)
        Me.tabDovizBilgileri.Controls.Add(Me.txtkasfisdovtur)
        Me.tabDovizBilgileri.Controls.Add(Me.txtkasfisdovkod)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl20)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl21)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl22)
        Me.tabDovizBilgileri.ImageOptions.Image = CType(resources.GetObject("tabDovizBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.tabDovizBilgileri.Name = "tabDovizBilgileri"
        Me.tabDovizBilgileri.Size = New System.Drawing.Size(1744, 124)
        Me.tabDovizBilgileri.Text = "Döviz Bilgileri"
        Me.txtkasfisdovtutar.EditValue = ""
        Me.txtkasfisdovtutar.EnterMoveNextControl = True
        Me.txtkasfisdovtutar.Location = New System.Drawing.Point(338, 38)
        Me.txtkasfisdovtutar.Name = "txtkasfisdovtutar"
        Me.txtkasfisdovtutar.Properties.DisplayFormat.FormatString = "n4"
        Me.txtkasfisdovtutar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasfisdovtutar.Properties.EditFormat.FormatString = "n4"
        Me.txtkasfisdovtutar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasfisdovtutar.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtkasfisdovtutar.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtkasfisdovtutar.Properties.MaskSettings.Set("mask", "n4")
        Me.txtkasfisdovtutar.Properties.NullText = "0,000"
        Me.txtkasfisdovtutar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtkasfisdovtutar.Size = New System.Drawing.Size(140, 20)
        Me.txtkasfisdovtutar.TabIndex = 4
        Me.txtkasfisdovkur.Location = New System.Drawing.Point(338, 14)
        Me.txtkasfisdovkur.MenuManager = Me.BarManager1
        Me.txtkasfisdovkur.Name = "txtkasfisdovkur"
        Me.txtkasfisdovkur.Properties.Appearance.Options.UseTextOptions = True
        Me.txtkasfisdovkur.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtkasfisdovkur.Properties.AutoHeight = False
        EditorButtonImageOptions26.Image = My.Resources.Resources.apply_16x162
        Me.txtkasfisdovkur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions25, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions26, New DevExpress.Utils.KeyShortcut(CType(((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Shift) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject89, SerializableAppearanceObject90, SerializableAppearanceObject91, SerializableAppearanceObject92, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisdovkur.Properties.DisplayFormat.FormatString = "n5"
        Me.txtkasfisdovkur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtkasfisdovkur.Properties.EditFormat.FormatString = "n5"
        Me.txtkasfisdovkur.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        CType(Me.txtkasfisdovkur.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        CType(Me.txtkasfisdovkur.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        CType(Me.txtkasfisdovkur.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaskSettings.Set("mask", "n5")
        Me.txtkasfisdovkur.Properties.NullText = "0,00000"
        Me.txtkasfisdovkur.Size = New System.Drawing.Size(140, 20)
        Me.txtkasfisdovkur.TabIndex = 3
        Me.txtkasfisdovtar.EditValue = Nothing
        Me.txtkasfisdovtar.EnterMoveNextControl = True
        Me.txtkasfisdovtar.Location = New System.Drawing.Point(92, 14)
        Me.txtkasfisdovtar.Name = "txtkasfisdovtar"
        Me.txtkasfisdovtar.Properties.AutoHeight = False
        EditorButtonImageOptions27.Image = CType(resources.GetObject("EditorButtonImageOptions27.Image"), System.Drawing.Image)
        Me.txtkasfisdovtar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions27, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject93, SerializableAppearanceObject94, SerializableAppearanceObject95, SerializableAppearanceObject96, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisdovtar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtkasfisdovtar.Properties.MaskSettings.Set("mask", "d")
        Me.txtkasfisdovtar.Size = New System.Drawing.Size(140, 20)
        Me.txtkasfisdovtar.TabIndex = 0
        Me.LabelControl23.Location = New System.Drawing.Point(260, 41)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(57, 13)
        Me.LabelControl23.TabIndex = 47
        Me.LabelControl23.Text = "Döviz Tutarı"
        Me.LabelControl24.Location = New System.Drawing.Point(260, 17)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl24.TabIndex = 46
        Me.LabelControl24.Text = "Döviz Kuru"
        Me.txtkasfisdovtur.EnterMoveNextControl = True
        Me.txtkasfisdovtur.Location = New System.Drawing.Point(92, 62)
        Me.txtkasfisdovtur.Name = "txtkasfisdovtur"
        Me.txtkasfisdovtur.Properties.AutoHeight = False
        EditorButtonImageOptions29.Image = My.Resources.Resources.apply_16x161
        Me.txtkasfisdovtur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions28, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject97, SerializableAppearanceObject98, SerializableAppearanceObject99, SerializableAppearanceObject100, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions29, New DevExpress.Utils.KeyShortcut(CType(((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Shift) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject101, SerializableAppearanceObject102, SerializableAppearanceObject103, SerializableAppearanceObject104, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisdovtur.Size = New System.Drawing.Size(140, 20)
        Me.txtkasfisdovtur.TabIndex = 2
        Me.txtkasfisdovkod.EnterMoveNextControl = True
        Me.txtkasfisdovkod.Location = New System.Drawing.Point(92, 38)
        Me.txtkasfisdovkod.Name = "txtkasfisdovkod"
        Me.txtkasfisdovkod.Properties.AutoHeight = False
        EditorButtonImageOptions30.Image = My.Resources.Resources.formatnumbercurrency_16x16
        EditorButtonImageOptions31.Image = My.Resources.Resources.apply_16x16
        Me.txtkasfisdovkod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions30, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject105, SerializableAppearanceObject106, SerializableAppearanceObject107, SerializableAppearanceObject108, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions31, New DevExpress.Utils.KeyShortcut(CType(((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Shift) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject109, SerializableAppearanceObject110, SerializableAppearanceObject111, SerializableAppearanceObject112, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfisdovkod.Size = New System.Drawing.Size(140, 20)
        Me.txtkasfisdovkod.TabIndex = 1
        Me.LabelControl20.Location = New System.Drawing.Point(11, 65)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl20.TabIndex = 16
        Me.LabelControl20.Text = "Döviz Türü"
        Me.LabelControl21.Location = New System.Drawing.Point(11, 41)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl21.TabIndex = 15
        Me.LabelControl21.Text = "Döviz Kodu"
        Me.LabelControl22.Location = New System.Drawing.Point(11, 17)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl22.TabIndex = 14
        Me.LabelControl22.Text = "Döviz Tarihi"
        Me.tabBaglantiBilgileri.Controls.Add(Me.XtraTabControl2)
        Me.tabBaglantiBilgileri.ImageOptions.Image = CType(resources.GetObject("tabBaglantiBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.tabBaglantiBilgileri.Name = "tabBaglantiBilgileri"
        Me.tabBaglantiBilgileri.Size = New System.Drawing.Size(1744, 124)
        Me.tabBaglantiBilgileri.Text = "Bağlantı Bilgileri"
        Me.XtraTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.SelectedTabPage = Me.tab1Sirket
        Me.XtraTabControl2.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabControl2.Size = New System.Drawing.Size(1744, 124)
        Me.XtraTabControl2.TabIndex = 0
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tab1Sirket})
        Me.tab1Sirket.Controls.Add(Me.txtkasfissevno)
        Me.tab1Sirket.Controls.Add(Me.txtkasfistransrefno)
        Me.tab1Sirket.Controls.Add(Me.txtkasfistranstar)
        Me.tab1Sirket.Controls.Add(Me.txtfistransedildi)
        Me.tab1Sirket.Controls.Add(Me.LabelControl31)
        Me.tab1Sirket.Controls.Add(Me.LabelControl32)
        Me.tab1Sirket.Controls.Add(Me.LabelControl33)
        Me.tab1Sirket.Controls.Add(Me.txtkasfistopkasrefno)
        Me.tab1Sirket.Controls.Add(Me.txtkasfismuhrefno)
        Me.tab1Sirket.Controls.Add(Me.txtkasfistopcarrefno)
        Me.tab1Sirket.Controls.Add(Me.LabelControl28)
        Me.tab1Sirket.Controls.Add(Me.LabelControl29)
        Me.tab1Sirket.Controls.Add(Me.LabelControl30)
        Me.tab1Sirket.Controls.Add(Me.txtkasfiskaynak)
        Me.tab1Sirket.Controls.Add(Me.txtkasfisrefno)
        Me.tab1Sirket.Controls.Add(Me.txtkasfiskarsirefno)
        Me.tab1Sirket.Controls.Add(Me.LabelControl25)
        Me.tab1Sirket.Controls.Add(Me.LabelControl26)
        Me.tab1Sirket.Controls.Add(Me.LabelControl27)
        Me.tab1Sirket.Name = "tab1Sirket"
        Me.tab1Sirket.Size = New System.Drawing.Size(1742, 122)
        Me.tab1Sirket.Text = "1.Şirket"
        Me.txtkasfissevno.Location = New System.Drawing.Point(687, 7)
        Me.txtkasfissevno.MenuManager = Me.BarManager1
        Me.txtkasfissevno.Name = "txtkasfissevno"
        Me.txtkasfissevno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfissevno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfissevno.Properties.ReadOnly = True
        Me.txtkasfissevno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfissevno.TabIndex = 122
        Me.txtkasfistransrefno.Location = New System.Drawing.Point(524, 33)
        Me.txtkasfistransrefno.Name = "txtkasfistransrefno"
        Me.txtkasfistransrefno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfistransrefno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfistransrefno.Properties.ReadOnly = True
        Me.txtkasfistransrefno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfistransrefno.TabIndex = 121
        Me.txtkasfistranstar.Location = New System.Drawing.Point(524, 7)
        Me.txtkasfistranstar.Name = "txtkasfistranstar"
        Me.txtkasfistranstar.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfistranstar.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfistranstar.Properties.DisplayFormat.FormatString = "d"
        Me.txtkasfistranstar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfistranstar.Properties.EditFormat.FormatString = "d"
        Me.txtkasfistranstar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtkasfistranstar.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.txtkasfistranstar.Properties.MaskSettings.Set("mask", "d")
        Me.txtkasfistranstar.Properties.ReadOnly = True
        Me.txtkasfistranstar.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfistranstar.TabIndex = 120
        Me.txtfistransedildi.Location = New System.Drawing.Point(437, 59)
        Me.txtfistransedildi.MenuManager = Me.BarManager1
        Me.txtfistransedildi.Name = "txtfistransedildi"
        Me.txtfistransedildi.Properties.Caption = "Transfer Edildi mi?"
        Me.txtfistransedildi.Size = New System.Drawing.Size(180, 20)
        Me.txtfistransedildi.TabIndex = 119
        Me.LabelControl31.Location = New System.Drawing.Point(633, 10)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl31.TabIndex = 118
        Me.LabelControl31.Text = "Seviye No"
        Me.LabelControl32.Location = New System.Drawing.Point(438, 36)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl32.TabIndex = 117
        Me.LabelControl32.Text = "Transfer Ref. No"
        Me.LabelControl33.Location = New System.Drawing.Point(438, 10)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl33.TabIndex = 116
        Me.LabelControl33.Text = "Transfer Tarihi"
        Me.txtkasfistopkasrefno.Location = New System.Drawing.Point(330, 59)
        Me.txtkasfistopkasrefno.Name = "txtkasfistopkasrefno"
        Me.txtkasfistopkasrefno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfistopkasrefno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfistopkasrefno.Properties.ReadOnly = True
        Me.txtkasfistopkasrefno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfistopkasrefno.TabIndex = 115
        Me.txtkasfismuhrefno.Location = New System.Drawing.Point(330, 7)
        Me.txtkasfismuhrefno.Name = "txtkasfismuhrefno"
        Me.txtkasfismuhrefno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfismuhrefno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfismuhrefno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo)})
        Me.txtkasfismuhrefno.Properties.ReadOnly = True
        Me.txtkasfismuhrefno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfismuhrefno.TabIndex = 113
        Me.txtkasfistopcarrefno.Location = New System.Drawing.Point(330, 33)
        Me.txtkasfistopcarrefno.Name = "txtkasfistopcarrefno"
        Me.txtkasfistopcarrefno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfistopcarrefno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfistopcarrefno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions32, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject113, SerializableAppearanceObject114, SerializableAppearanceObject115, SerializableAppearanceObject116, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtkasfistopcarrefno.Properties.ReadOnly = True
        Me.txtkasfistopcarrefno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfistopcarrefno.TabIndex = 114
        Me.LabelControl28.Location = New System.Drawing.Point(207, 62)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(108, 13)
        Me.LabelControl28.TabIndex = 112
        Me.LabelControl28.Text = "Toplu Kasa Fiş Ref. No"
        Me.LabelControl29.Location = New System.Drawing.Point(207, 36)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl29.TabIndex = 111
        Me.LabelControl29.Text = "Toplu Cari Fiş Ref. No"
        Me.LabelControl30.Location = New System.Drawing.Point(207, 10)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl30.TabIndex = 110
        Me.LabelControl30.Text = "Muh. Fiş Ref. No"
        Me.txtkasfiskaynak.Location = New System.Drawing.Point(97, 59)
        Me.txtkasfiskaynak.Name = "txtkasfiskaynak"
        Me.txtkasfiskaynak.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfiskaynak.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfiskaynak.Properties.ReadOnly = True
        Me.txtkasfiskaynak.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfiskaynak.TabIndex = 109
        Me.txtkasfisrefno.Location = New System.Drawing.Point(97, 7)
        Me.txtkasfisrefno.Name = "txtkasfisrefno"
        Me.txtkasfisrefno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfisrefno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfisrefno.Properties.ReadOnly = True
        Me.txtkasfisrefno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfisrefno.TabIndex = 107
        Me.txtkasfiskarsirefno.Location = New System.Drawing.Point(97, 33)
        Me.txtkasfiskarsirefno.Name = "txtkasfiskarsirefno"
        Me.txtkasfiskarsirefno.Properties.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.txtkasfiskarsirefno.Properties.Appearance.Options.UseBackColor = True
        Me.txtkasfiskarsirefno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo)})
        Me.txtkasfiskarsirefno.Properties.ReadOnly = True
        Me.txtkasfiskarsirefno.Size = New System.Drawing.Size(93, 20)
        Me.txtkasfiskarsirefno.TabIndex = 108
        Me.LabelControl25.Location = New System.Drawing.Point(10, 62)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl25.TabIndex = 106
        Me.LabelControl25.Text = "Kaynak Program"
        Me.LabelControl26.Location = New System.Drawing.Point(10, 36)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl26.TabIndex = 105
        Me.LabelControl26.Text = "Karşı Fiş Ref. No"
        Me.LabelControl27.Location = New System.Drawing.Point(10, 10)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl27.TabIndex = 104
        Me.LabelControl27.Text = "Fiş Ref. No"
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 50)
        Me.GridControl1.MainView = Me.GridViewKasaFisHar
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secislemtip, Me.seccarkod, Me.secozkod, Me.secdovtur, Me.secdovkod, Me.secmuhkod, Me.secmuhunvan, Me.secmasmer, Me.txtmuhadi, Me.seckasa, Me.seckarsikasa, Me.n2CalcEdit, Me.n5CalcEdit})
        Me.GridControl1.Size = New System.Drawing.Size(1742, 347)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKasaFisHar})
        Me.GridViewKasaFisHar.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewKasaFisHar.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.MediumBlue
        Me.GridViewKasaFisHar.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewKasaFisHar.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewKasaFisHar.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewKasaFisHar.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewKasaFisHar.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridViewKasaFisHar.Appearance.OddRow.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewKasaFisHar.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewKasaFisHar.ColumnPanelRowHeight = 30
        Me.GridViewKasaFisHar.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.colKasKarsiDovKod, Me.colKasKarsiDovTur, Me.colKasKarsiDovTut, Me.GridColumn66, Me.colKasCarKod, Me.colKasCarUnvan, Me.GridColumn69, Me.GridColumn70, Me.GridColumn71, Me.GridColumn72, Me.GridColumn73, Me.GridColumn75, Me.GridColumn76, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn80, Me.GridColumn81, Me.GridColumn82, Me.GridColumn83, Me.colKasHarKasKod, Me.colKasHarKasAd, Me.GridColumn86, Me.colKasKarsiDovKur, Me.GridColumn88, Me.GridColumn89, Me.GridColumn90, Me.GridColumn91, Me.GridColumn92, Me.GridColumn93, Me.GridColumn9, Me.GridColumn17, Me.GridColumn18, Me.colKasKarsiKasKod, Me.colKasKarsiKasAdi})
        Me.GridViewKasaFisHar.GridControl = Me.GridControl1
        Me.GridViewKasaFisHar.IndicatorWidth = 45
        Me.GridViewKasaFisHar.Name = "GridViewKasaFisHar"
        Me.GridViewKasaFisHar.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKasaFisHar.OptionsCustomization.AllowFilter = False
        Me.GridViewKasaFisHar.OptionsCustomization.AllowGroup = False
        Me.GridViewKasaFisHar.OptionsCustomization.AllowSort = False
        Me.GridViewKasaFisHar.OptionsFind.AllowFindPanel = False
        Me.GridViewKasaFisHar.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridViewKasaFisHar.OptionsView.ColumnAutoWidth = False
        Me.GridViewKasaFisHar.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewKasaFisHar.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewKasaFisHar.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridViewKasaFisHar.OptionsView.ShowFooter = True
        Me.GridViewKasaFisHar.OptionsView.ShowGroupPanel = False
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "İşlem Cinsi"
        Me.GridColumn1.ColumnEdit = Me.secislemtip
        Me.GridColumn1.FieldName = "KASHARISTIPNO"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 103
        Me.secislemtip.AutoHeight = False
        CType(Me.secislemtip, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions33, New DevExpress.Utils.KeyShortcut(CType((((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton) _
                            Or System.Windows.Forms.Keys.Back) _
                            Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject117, SerializableAppearanceObject118, SerializableAppearanceObject119, SerializableAppearanceObject120, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.secislemtip.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ISLEMNO", "ISLEMNO", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ISLEMKOD", "Seçim Yapınız ...")})
        Me.secislemtip.Name = "secislemtip"
        Me.secislemtip.NullText = ""
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Evrak No"
        Me.GridColumn2.FieldName = "KASHAREVRAKNO"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Açıklama"
        Me.GridColumn3.FieldName = "KASHARACIKLAMA"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 5
        Me.GridColumn3.Width = 390
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Borç Tutarı"
        Me.GridColumn4.ColumnEdit = Me.n2CalcEdit
        Me.GridColumn4.DisplayFormat.FormatString = "n2"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "KASHARBORC"
        Me.GridColumn4.GroupFormat.FormatString = "n2"
        Me.GridColumn4.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASHARBORC", "{0:n2}")})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 6
        Me.GridColumn4.Width = 91
        Me.n2CalcEdit.AutoHeight = False
        CType(Me.n2CalcEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.n2CalcEdit.DisplayFormat.FormatString = "n2"
        Me.n2CalcEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.n2CalcEdit.EditFormat.FormatString = "n2"
        Me.n2CalcEdit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
    End Sub

End Class
