Partial Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbGemarkung As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcGemarkungDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPdf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcGemarkung As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGemarkung As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcGemarkungs As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFlurstuck As ObraBex.ucText
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents ucnHektar As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctOrtsname As ObraBex.ucText
    Friend WithEvents uctGemarkung As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents gcAll As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctGemeinde As ObraBex.ucText
    Friend WithEvents uchLandkreis As ObraBex.ucHelp
    Friend WithEvents uchBundesland As ObraBex.ucHelp
    Friend WithEvents uchNationen As ObraBex.ucHelp
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiQGIS As DevExpress.XtraBars.BarButtonItem

End Class
