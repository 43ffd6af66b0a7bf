Partial Class F_BEVSchnitstelle
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcBEV As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbGruppen As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcBEV As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiAbfragen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCreateGem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bboOpenGem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiKartentyp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiAccessMode As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiShowImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShowFiles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKarten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiImpGPX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeuImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sscMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcAbfragen As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAbfragen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcM As DevExpress.XtraEditors.LabelControl
End Class
