Partial Class ucAdrTabBank
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents badcAdrDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcBanks As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcBankverbindung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccBankGutschrift2 As ObraBex.ucCheckbox
    Friend WithEvents uccBankBeitrage As ObraBex.ucCheckbox
    Friend WithEvents uccBankGutschrift As ObraBex.ucCheckbox
    Friend WithEvents uccBankRechnung As ObraBex.ucCheckbox
    Friend WithEvents uctGlaubigerID As ObraBex.ucText
    Friend WithEvents uctMandatNr As ObraBex.ucText
    Friend WithEvents ucnBLZ As ObraBex.ucNumber
    Friend WithEvents uctBLZName As ObraBex.ucText
    Friend WithEvents uctBIC As ObraBex.ucText
    Friend WithEvents uccBankUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucdBankDatBis As ObraBex.ucDate
    Friend WithEvents ucdBankDatVon As ObraBex.ucDate
    Friend WithEvents uctKontoinhaber As ObraBex.ucText
    Friend WithEvents ucrBankBemerkung As ObraBex.ucRTF
    Friend WithEvents uctIBAN As ObraBex.ucText
    Friend WithEvents uctKonto As ObraBex.ucText
    Friend WithEvents gcBank As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBank As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem

End Class
