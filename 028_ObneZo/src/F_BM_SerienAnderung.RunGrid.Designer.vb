Partial Class F_BM_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcBM As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcBMDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXlS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAuswahl As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiKopfdaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDruck As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDruckKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDruckSpediteur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusText1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusText2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepKundeTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenBM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgOpenForm As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiOpenAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFrachter As DevExpress.XtraBars.BarButtonItem

End Class
