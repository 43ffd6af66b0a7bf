Partial Class F_A_T_WAREN_GR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcWarenT As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Private WithEvents badcWarenDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportTOXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtcWaren As JalviVia.MyTabControl
    Friend WithEvents xtpWarenEinh As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpWarenGr As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcWEinhei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcEinheit As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEinheit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcWGruppe As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcGruppe As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGruppe As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchWarenEinh As ObraBex.ucHelp
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents uccEnergie As ObraBex.ucCheckbox
    Friend WithEvents uccSRM As ObraBex.ucCheckbox
    Friend WithEvents ucnMengeDec As ObraBex.ucNumber
    Friend WithEvents uccMeMenge As ObraBex.ucCheckbox
    Friend WithEvents uccHStuck As ObraBex.ucCheckbox
    Friend WithEvents uccStuck As ObraBex.ucCheckbox
    Friend WithEvents uccRM As ObraBex.ucCheckbox
    Friend WithEvents uccFM As ObraBex.ucCheckbox

End Class
