Partial Class F_Rech_KLR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcBelege As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMainRech As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkungKLR As ObraBex.ucRTF
    Friend WithEvents gcAllgemein As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAuftrag_Kopf As ObraBex.ucHelp
    Friend WithEvents gcBetriebswirtschaft As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchErlosArt As ObraBex.ucHelp
    Friend WithEvents uchKostenTraeger As ObraBex.ucHelp
    Friend WithEvents uchTaetigKeit As ObraBex.ucHelp
    Friend WithEvents uchKostenArt As ObraBex.ucHelp
    Friend WithEvents uchBetriebsNr As ObraBex.ucHelp
    Friend WithEvents uchProjekt As ObraBex.ucHelp
    Friend WithEvents uchErloesGruppe As ObraBex.ucHelp
    Friend WithEvents gcKosten_Erlos As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcEurKosten As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcEurKostenAbrechnung As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnErlos As ObraBex.ucNumber
    Friend WithEvents ucnKostenArt As ObraBex.ucNumber
    Friend WithEvents gcRechKLR As DevExpress.XtraGrid.GridControl

End Class
