Partial Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents txtkasfiskod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtkasfismasmer As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtkasfisisyeri As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtkasfisaciklama3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtkasfisaciklama2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtkasfisonayaciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtkasfiskontrolaciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtkasfishazaciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtkasfishaztar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtkasfiskontroltar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtkasfisonaytar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtkasfisonaykod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtkasfiskontrolkod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtkasfishazkod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtkasfisdovtur As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtkasfisdovkod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOtoGenislik As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYukari As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAsagi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKopyala As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisardanAl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYapistir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKolonSecimi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSon As DevExpress.XtraBars.BarButtonItem

End Class
