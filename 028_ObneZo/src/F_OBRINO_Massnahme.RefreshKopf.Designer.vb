Partial Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcOBRINO As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpFlache As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents xtcOBRINO As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents gcControlsKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAdrEinsatzleiter As ObraBex.ucHelp
    Friend WithEvents uchAdrAnspp As ObraBex.ucHelp
    Friend WithEvents uchDringlichkeit As ObraBex.ucHelp
    Friend WithEvents uchAclOrg As ObraBex.ucHelp
    Friend WithEvents uchMassnahme As ObraBex.ucHelp
    Friend WithEvents ucdDatum As ObraBex.ucDate
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uchMerkmal As ObraBex.ucHelp
    Friend WithEvents ucdDatumTurnus As ObraBex.ucDate
    Friend WithEvents ucdDatumEnd As ObraBex.ucDate
    Friend WithEvents ucdDatumBegin As ObraBex.ucDate
    Friend WithEvents uchSchaedling As ObraBex.ucHelp
    Friend WithEvents uccZE As ObraBex.ucCheckbox
    Friend WithEvents uccAusfallgefaehr As ObraBex.ucCheckbox
    Friend WithEvents uccVerkehrssicher As ObraBex.ucCheckbox
    Friend WithEvents uctForderungNr As ObraBex.ucText
    Friend WithEvents uccForderung As ObraBex.ucCheckbox
    Friend WithEvents uchFWJ As ObraBex.ucHelp
    Friend WithEvents gcControlsKopfFrei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents ucrGefahrenlage As ObraBex.ucRTF
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox

End Class
