Partial Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcBM As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents dmBM As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents wvBM As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDruckKunde As DevExpress.XtraBars.BarButtonItem
    Private WithEvents pmReportKunde As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKundeAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents rpgAuswahlen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiHIZ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDruckSpediteur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciGesperrt As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiAbschliessen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVertragChange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents docKunde As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docKopf As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docPDF As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docHolz As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZusTextRTF As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZusTextRTF2 As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docVertrag As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExportRep As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiReportKundePreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepKundeTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiRepSpediteurTemplate As DevExpress.XtraBars.BarSubItem
    Private WithEvents pmReportSpediteur As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiReportSpediteurPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailSpediteur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents docPolter As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docMap As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents bbiSyncNL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciNurUbersicht As DevExpress.XtraBars.BarCheckItem
End Class
