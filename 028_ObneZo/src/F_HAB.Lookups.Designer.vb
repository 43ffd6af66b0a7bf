Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcHabDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiGmapRoute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpKopfdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLosdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcLosdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLosdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpPolterdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpHabdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcHabdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiHDSUbernehmen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAllePolter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPolterPosition As DevExpress.XtraBars.BarButtonItem
End Class
