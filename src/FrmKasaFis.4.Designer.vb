Partial Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaFis))
        Dim EditorButtonImageOptions33 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions34 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions35 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions36 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions37 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions38 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions39 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions40 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'n2CalcEdit
        '
        CType(Me.n2CalcEdit.MaskSettings, DevExpress.Data.Mask.Internal.MaskSettings(Of DevExpress.XtraEditors.Mask.MaskType)).Set("mask", "n2")
        Me.n2CalcEdit.Name = "n2CalcEdit"
        Me.n2CalcEdit.UseMaskAsDisplayFormat = True
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Alacak Tutarı"
        Me.GridColumn5.ColumnEdit = Me.n2CalcEdit
        Me.GridColumn5.DisplayFormat.FormatString = "n2"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "KASHARALACAK"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASHARALACAK", "{0:n2}")})
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 7
        Me.GridColumn5.Width = 94
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Döviz Kodu"
        Me.GridColumn6.ColumnEdit = Me.secdovkod
        Me.GridColumn6.FieldName = "KASHARDOVKOD"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 8
        '
        'secdovkod
        '
        Me.secdovkod.AutoHeight = False
        Me.secdovkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions33, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secdovkod.Name = "secdovkod"
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Döviz Türü"
        Me.GridColumn7.ColumnEdit = Me.secdovtur
        Me.GridColumn7.FieldName = "KASHARDOVTUR"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 9
        '
        'secdovtur
        '
        Me.secdovtur.AutoHeight = False
        Me.secdovtur.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions34, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secdovtur.Name = "secdovtur"
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Döviz Tutarı"
        Me.GridColumn8.ColumnEdit = Me.n5CalcEdit
        Me.GridColumn8.DisplayFormat.FormatString = "n5"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.FieldName = "KASHARDOVTUTAR"
        Me.GridColumn8.GroupFormat.FormatString = "n5"
        Me.GridColumn8.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "KASHARDOVTUTAR", "{0:n5}")})
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 11
        '
        'n5CalcEdit
        '
        Me.n5CalcEdit.AutoHeight = False
        Me.n5CalcEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.n5CalcEdit.DisplayFormat.FormatString = "n2"
        Me.n5CalcEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.n5CalcEdit.EditFormat.FormatString = "n2"
        Me.n5CalcEdit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        CType(Me.n5CalcEdit.MaskSettings, DevExpress.Data.Mask.Internal.MaskSettings(Of DevExpress.XtraEditors.Mask.MaskType)).Set("mask", "n5")
        Me.n5CalcEdit.Name = "n5CalcEdit"
        Me.n5CalcEdit.UseMaskAsDisplayFormat = True
        '
        'colKasKarsiDovKod
        '
        Me.colKasKarsiDovKod.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasKarsiDovKod.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasKarsiDovKod.Caption = "Karşı Döviz Kodu"
        Me.colKasKarsiDovKod.ColumnEdit = Me.secdovkod
        Me.colKasKarsiDovKod.FieldName = "KASHARDOVKOD2"
        Me.colKasKarsiDovKod.Name = "colKasKarsiDovKod"
        Me.colKasKarsiDovKod.Visible = True
        Me.colKasKarsiDovKod.VisibleIndex = 12
        Me.colKasKarsiDovKod.Width = 78
        '
        'colKasKarsiDovTur
        '
        Me.colKasKarsiDovTur.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasKarsiDovTur.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasKarsiDovTur.Caption = "Karşı Döviz Türü"
        Me.colKasKarsiDovTur.ColumnEdit = Me.secdovtur
        Me.colKasKarsiDovTur.FieldName = "KASHARDOVTUR2"
        Me.colKasKarsiDovTur.Name = "colKasKarsiDovTur"
        Me.colKasKarsiDovTur.Visible = True
        Me.colKasKarsiDovTur.VisibleIndex = 13
        '
        'colKasKarsiDovTut
        '
        Me.colKasKarsiDovTut.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasKarsiDovTut.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasKarsiDovTut.Caption = "Karşı Döviz Tutarı"
        Me.colKasKarsiDovTut.ColumnEdit = Me.n5CalcEdit
        Me.colKasKarsiDovTut.DisplayFormat.FormatString = "n4"
        Me.colKasKarsiDovTut.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKasKarsiDovTut.FieldName = "KASHARDOVTUTAR2"
        Me.colKasKarsiDovTut.Name = "colKasKarsiDovTut"
        Me.colKasKarsiDovTut.Visible = True
        Me.colKasKarsiDovTut.VisibleIndex = 15
        '
        'GridColumn66
        '
        Me.GridColumn66.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn66.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn66.Caption = "Özel Kod"
        Me.GridColumn66.ColumnEdit = Me.secozkod
        Me.GridColumn66.FieldName = "KASHAROZKOD"
        Me.GridColumn66.Name = "GridColumn66"
        Me.GridColumn66.Visible = True
        Me.GridColumn66.VisibleIndex = 20
        Me.GridColumn66.Width = 48
        '
        'secozkod
        '
        Me.secozkod.AutoHeight = False
        Me.secozkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions35, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secozkod.Name = "secozkod"
        '
        'colKasCarKod
        '
        Me.colKasCarKod.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasCarKod.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasCarKod.Caption = "Cari Kodu"
        Me.colKasCarKod.ColumnEdit = Me.seccarkod
        Me.colKasCarKod.FieldName = "KASHARCARKOD"
        Me.colKasCarKod.Name = "colKasCarKod"
        Me.colKasCarKod.Visible = True
        Me.colKasCarKod.VisibleIndex = 3
        Me.colKasCarKod.Width = 105
        '
        'seccarkod
        '
        Me.seccarkod.AutoHeight = False
        Me.seccarkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions36, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.seccarkod.Name = "seccarkod"
        '
        'colKasCarUnvan
        '
        Me.colKasCarUnvan.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasCarUnvan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasCarUnvan.Caption = "Cari Ünvanı"
        Me.colKasCarUnvan.FieldName = "KASHARCARUNVAN"
        Me.colKasCarUnvan.Name = "colKasCarUnvan"
        Me.colKasCarUnvan.Visible = True
        Me.colKasCarUnvan.VisibleIndex = 4
        Me.colKasCarUnvan.Width = 240
        '
        'GridColumn69
        '
        Me.GridColumn69.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn69.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn69.Caption = "Muhasebe Kodu"
        Me.GridColumn69.ColumnEdit = Me.secmuhkod
        Me.GridColumn69.FieldName = "KASHARMUHKOD"
        Me.GridColumn69.Name = "GridColumn69"
        Me.GridColumn69.Visible = True
        Me.GridColumn69.VisibleIndex = 21
        Me.GridColumn69.Width = 63
        '
        'secmuhkod
        '
        Me.secmuhkod.AutoHeight = False
        Me.secmuhkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions37, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secmuhkod.Name = "secmuhkod"
        '
        'GridColumn70
        '
        Me.GridColumn70.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn70.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn70.Caption = "Muhasebe Adı"
        Me.GridColumn70.ColumnEdit = Me.txtmuhadi
        Me.GridColumn70.FieldName = "KASHARMUHADI"
        Me.GridColumn70.Name = "GridColumn70"
        Me.GridColumn70.Visible = True
        Me.GridColumn70.VisibleIndex = 22
        '
        'txtmuhadi
        '
        Me.txtmuhadi.AutoHeight = False
        Me.txtmuhadi.Name = "txtmuhadi"
        '
        'GridColumn71
        '
        Me.GridColumn71.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn71.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn71.Caption = "Açıklama 1"
        Me.GridColumn71.FieldName = "KASHARACIKLAMA1"
        Me.GridColumn71.Name = "GridColumn71"
        Me.GridColumn71.Visible = True
        Me.GridColumn71.VisibleIndex = 23
        '
        'GridColumn72
        '
        Me.GridColumn72.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn72.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn72.Caption = "Açıklama 2"
        Me.GridColumn72.FieldName = "KASHARACIKLAMA2"
        Me.GridColumn72.Name = "GridColumn72"
        Me.GridColumn72.Visible = True
        Me.GridColumn72.VisibleIndex = 24
        '
        'GridColumn73
        '
        Me.GridColumn73.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn73.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn73.Caption = "Açıklama 3"
        Me.GridColumn73.FieldName = "KASHARACIKLAMA3"
        Me.GridColumn73.Name = "GridColumn73"
        Me.GridColumn73.Visible = True
        Me.GridColumn73.VisibleIndex = 25
        '
        'GridColumn75
        '
        Me.GridColumn75.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn75.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn75.Caption = "Mak.KDV Yüzde"
        Me.GridColumn75.DisplayFormat.FormatString = "n2"
        Me.GridColumn75.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn75.FieldName = "KASHARMAKKDVYUZ"
        Me.GridColumn75.Name = "GridColumn75"
        '
        'GridColumn76
        '
        Me.GridColumn76.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn76.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn76.Caption = "Mak.KDV Tutarı"
        Me.GridColumn76.DisplayFormat.FormatString = "n2"
        Me.GridColumn76.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn76.FieldName = "KASHARMAKKDVTUTAR"
        Me.GridColumn76.Name = "GridColumn76"
        '
        'GridColumn77
        '
        Me.GridColumn77.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn77.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn77.Caption = "Mak.KDV Hesap Kodu"
        Me.GridColumn77.FieldName = "KASHARMAKKDVMUHKOD"
        Me.GridColumn77.Name = "GridColumn77"
        '
        'GridColumn78
        '
        Me.GridColumn78.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn78.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn78.Caption = "Mak.Stopaj Yüzde"
        Me.GridColumn78.DisplayFormat.FormatString = "n2"
        Me.GridColumn78.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn78.FieldName = "KASHARMAKSTPYUZ"
        Me.GridColumn78.Name = "GridColumn78"
        '
        'GridColumn79
        '
        Me.GridColumn79.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn79.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn79.Caption = "Mak.Stopaj Tutarı"
        Me.GridColumn79.DisplayFormat.FormatString = "n2"
        Me.GridColumn79.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn79.FieldName = "KASHARMAKSTPTUTAR"
        Me.GridColumn79.Name = "GridColumn79"
        '
        'GridColumn80
        '
        Me.GridColumn80.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn80.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn80.Caption = "Mak.Stopaj Hesap Kodu"
        Me.GridColumn80.FieldName = "KASHARMAKSTPMUHKOD"
        Me.GridColumn80.Name = "GridColumn80"
        '
        'GridColumn81
        '
        Me.GridColumn81.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn81.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn81.Caption = "Mak.Fon Yüzdesi"
        Me.GridColumn81.DisplayFormat.FormatString = "n2"
        Me.GridColumn81.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn81.FieldName = "KASHARMAKFONYUZ"
        Me.GridColumn81.Name = "GridColumn81"
        '
        'GridColumn82
        '
        Me.GridColumn82.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn82.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn82.Caption = "Mak.Fon Tutarı"
        Me.GridColumn82.DisplayFormat.FormatString = "n2"
        Me.GridColumn82.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn82.FieldName = "KASHARMAKFONTUTAR"
        Me.GridColumn82.Name = "GridColumn82"
        '
        'GridColumn83
        '
        Me.GridColumn83.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn83.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn83.Caption = "Mak. Fon Hesap Kodu"
        Me.GridColumn83.FieldName = "KASHARMAKFONMUHKOD"
        Me.GridColumn83.Name = "GridColumn83"
        '
        'colKasHarKasKod
        '
        Me.colKasHarKasKod.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasHarKasKod.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasHarKasKod.Caption = "Kasa Kodu"
        Me.colKasHarKasKod.ColumnEdit = Me.seckasa
        Me.colKasHarKasKod.FieldName = "KASHARKASKOD"
        Me.colKasHarKasKod.Name = "colKasHarKasKod"
        Me.colKasHarKasKod.Visible = True
        Me.colKasHarKasKod.VisibleIndex = 16
        '
        'seckasa
        '
        Me.seckasa.AutoHeight = False
        Me.seckasa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions38, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.seckasa.Name = "seckasa"
        '
        'colKasHarKasAd
        '
        Me.colKasHarKasAd.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasHarKasAd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasHarKasAd.Caption = "Kasa Adı"
        Me.colKasHarKasAd.FieldName = "KASHARKASADI"
        Me.colKasHarKasAd.Name = "colKasHarKasAd"
        Me.colKasHarKasAd.Visible = True
        Me.colKasHarKasAd.VisibleIndex = 17
        '
        'GridColumn86
        '
        Me.GridColumn86.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn86.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn86.Caption = "Döviz Kuru"
        Me.GridColumn86.ColumnEdit = Me.n5CalcEdit
        Me.GridColumn86.DisplayFormat.FormatString = "n5"
        Me.GridColumn86.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn86.FieldName = "KASHARDOVKUR"
        Me.GridColumn86.GroupFormat.FormatString = "n5"
        Me.GridColumn86.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn86.Name = "GridColumn86"
        Me.GridColumn86.Visible = True
        Me.GridColumn86.VisibleIndex = 10
        '
        'colKasKarsiDovKur
        '
        Me.colKasKarsiDovKur.AppearanceHeader.Options.UseTextOptions = True
        Me.colKasKarsiDovKur.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKasKarsiDovKur.Caption = "Karşı Döviz Kuru"
        Me.colKasKarsiDovKur.ColumnEdit = Me.n5CalcEdit
        Me.colKasKarsiDovKur.DisplayFormat.FormatString = "n5"
        Me.colKasKarsiDovKur.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKasKarsiDovKur.FieldName = "KASHARDOVKUR2"
        Me.colKasKarsiDovKur.GroupFormat.FormatString = "n5"
        Me.colKasKarsiDovKur.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKasKarsiDovKur.Name = "colKasKarsiDovKur"
        Me.colKasKarsiDovKur.Visible = True
        Me.colKasKarsiDovKur.VisibleIndex = 14
        '
        'GridColumn88
        '
        Me.GridColumn88.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn88.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn88.Caption = "Vade Tarihi"
        Me.GridColumn88.FieldName = "KASHARVADETAR"
        Me.GridColumn88.Name = "GridColumn88"
        Me.GridColumn88.Visible = True
        Me.GridColumn88.VisibleIndex = 26
        '
        'GridColumn89
        '
        Me.GridColumn89.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn89.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn89.Caption = "Ödeme Ref No"
        Me.GridColumn89.FieldName = "KASHARODEREFNO"
        Me.GridColumn89.Name = "GridColumn89"
        '
        'GridColumn90
        '
        Me.GridColumn90.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn90.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn90.Caption = "Ödeme Sıra No"
        Me.GridColumn90.FieldName = "KASHARODESIRANO"
        Me.GridColumn90.Name = "GridColumn90"
        '
        'GridColumn91
        '
        Me.GridColumn91.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn91.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn91.Caption = "İşlem Tarihi"
        Me.GridColumn91.FieldName = "KASHARTAR"
        Me.GridColumn91.Name = "GridColumn91"
        Me.GridColumn91.Visible = True
        Me.GridColumn91.VisibleIndex = 0
        '
        'GridColumn92
        '
        Me.GridColumn92.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn92.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn92.Caption = "Dış Tic.Dosya Tipi"
        Me.GridColumn92.FieldName = "KASHARDISTIP"
        Me.GridColumn92.Name = "GridColumn92"
        '
        'GridColumn93
        '
        Me.GridColumn93.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn93.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn93.Caption = "Dış Tic.Dosya Kodu"
        Me.GridColumn93.FieldName = "KASHARDISKOD"
        Me.GridColumn93.Name = "GridColumn93"
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Masraf Merkezi"
        Me.GridColumn9.ColumnEdit = Me.secmasmer
        Me.GridColumn9.FieldName = "KASHARMASMER"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 27
        '
        'secmasmer
        '
        Me.secmasmer.AutoHeight = False
        Me.secmasmer.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions39, New DevExpress.Utils.KeyShortcut(Keys.Alt Or Keys.Enter), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secmasmer.Name = "secmasmer"
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "KASHAREKCHAR1"
        Me.GridColumn17.FieldName = "KASHAREKCHAR1"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "KASHAREKCHAR2"
        Me.GridColumn18.FieldName = "KASHAREKCHAR2"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.ShowInCustomizationForm = False
        '
        'colKasKarsiKasKod
        '
        Me.colKasKarsiKasKod.Caption = "Karşı Kasa Kodu"
        Me.colKasKarsiKasKod.ColumnEdit = Me.seckasa
        Me.colKasKarsiKasKod.FieldName = "KASHARKASKARSIKOD"
        Me.colKasKarsiKasKod.Name = "colKasKarsiKasKod"
        Me.colKasKarsiKasKod.Visible = True
        Me.colKasKarsiKasKod.VisibleIndex = 18
        '
        'colKasKarsiKasAdi
        '
        Me.colKasKarsiKasAdi.Caption = "Karşı Kasa Adı"
        Me.colKasKarsiKasAdi.FieldName = "KASHARKASKARSIADI"
        Me.colKasKarsiKasAdi.Name = "colKasKarsiKasAdi"
        Me.colKasKarsiKasAdi.Visible = True
        Me.colKasKarsiKasAdi.VisibleIndex = 19
        '
        'secmuhunvan
        '
        Me.secmuhunvan.AutoHeight = False
        Me.secmuhunvan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, True, False, EditorButtonImageOptions40, New DevExpress.Utils.KeyShortcut(Keys.Shift Or Keys.F1), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secmuhunvan.Name = "secmuhunvan"
        '
        'seckarsikasa
        '
        Me.seckarsikasa.AutoHeight = False
        Me.seckarsikasa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seckarsikasa.Name = "seckarsikasa"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 4"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar3.FloatLocation = New System.Drawing.Point(94, 327)
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem15, True)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Custom 4"
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.BackColor = System.Drawing.Color.White
        Me.GroupControl3.Appearance.Options.UseBackColor = True
        Me.GroupControl3.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl3.Controls.Add(Me.GridControl1)
        Me.GroupControl3.Controls.Add(Me.StandaloneBarDockControl1)
        Me.GroupControl3.Controls.Add(Me.GroupControl1)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 241)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(1746, 549)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Hareketler"
        '
        'FrmKasaFis
        '
        Me.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseForeColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1746, 790)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmKasaFis.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmKasaFis"
        Me.Ribbon = Me.RibbonControl1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Fişi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKasaToplamlar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAltToplam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabFisBilgileri.ResumeLayout(False)
        Me.tabFisBilgileri.PerformLayout()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisevrakno1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfistar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfistar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtkasfisozkod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisozkod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisozkod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKasFisKarKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisevrakno3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisevrakno2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKasFisKarAd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEkBilgiler.ResumeLayout(False)
        Me.tabEkBilgiler.PerformLayout()
        CType(Me.txtkasfisaciklama1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfismasmer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisisyeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisaciklama3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisaciklama2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDuzenlemeBilgileri.ResumeLayout(False)
        Me.tabDuzenlemeBilgileri.PerformLayout()
        CType(Me.txtkasfisonayaciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskontrolaciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfishazaciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfishaztar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfishaztar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskontroltar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskontroltar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisonaytar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisonaytar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisonaykod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskontrolkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfishazkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDovizBilgileri.ResumeLayout(False)
        Me.tabDovizBilgileri.PerformLayout()
        CType(Me.txtkasfisdovtutar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisdovkur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisdovtar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisdovtar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisdovtur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisdovkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBaglantiBilgileri.ResumeLayout(False)
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl2.ResumeLayout(False)
        Me.tab1Sirket.ResumeLayout(False)
        Me.tab1Sirket.PerformLayout()
        CType(Me.txtkasfissevno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfistransrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfistranstar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtfistransedildi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfistopkasrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfismuhrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfistopcarrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskaynak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfisrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkasfiskarsirefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKasaFisHar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secislemtip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.n2CalcEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secdovkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secdovtur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.n5CalcEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secozkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seccarkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secmuhkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmuhadi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seckasa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secmasmer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secmuhunvan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seckarsikasa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
