Partial Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcRechWaren As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcFWJDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichernNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXlS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuftragProjekt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciArtikelAusVertrag As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents rpgAuswahl As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciWarenkatalog As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchKonto As ObraBex.ucHelp
    Friend WithEvents uchBetriebsNr As ObraBex.ucHelp
    Friend WithEvents uchProjekt As ObraBex.ucHelp
    Friend WithEvents uchAuftrag_Kopf As ObraBex.ucHelp
    Friend WithEvents uchLieferant As ObraBex.ucHelp
    Friend WithEvents rgNettoBrutto As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents ucnBruttoPreis As ObraBex.ucNumber
End Class
