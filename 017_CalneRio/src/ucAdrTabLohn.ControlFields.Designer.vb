Imports ObraBex

Partial Class ucAdrTabLohn
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Private WithEvents badcAdrDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents gcLohnControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccKommenGehen As ucCheckbox
    Friend WithEvents uchAclZeit As ucHelp
    Friend WithEvents lcEUR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnKostenSatz As ucNumber
    Friend WithEvents uchArtikel As ucHelp
    Friend WithEvents ucdFreiWertVon3 As ucDate
    Friend WithEvents sbFreiWert3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcFreiWertBis3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdFreiWertBis3 As ucDate
    Friend WithEvents ucnFreiWert3 As ucNumber
    Friend WithEvents ucdFreiWertVon2 As ucDate
    Friend WithEvents sbFreiWert2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcFreiWertBis2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdFreiWertBis2 As ucDate
    Friend WithEvents ucnFreiWert2 As ucNumber
    Friend WithEvents ucdFreiWertVon1 As ucDate
    Friend WithEvents sbFreiWert1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcFreiWertBis1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdFreiWertBis1 As ucDate
    Friend WithEvents ucnFreiWert1 As ucNumber
    Friend WithEvents ucdSollStundenFaktorVon As ucDate
    Friend WithEvents sbSollStundenFaktor As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcSollStundenFaktorBis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdSollStundenFaktorBis As ucDate
    Friend WithEvents ucnSollStundenFaktor As ucNumber
    Friend WithEvents uchLohngruppe As ucHelp
    Friend WithEvents ucdLohngruppeVon As ucDate
    Friend WithEvents sbLohnGruppe As DevExpress.XtraEditors.SimpleButton
End Class
