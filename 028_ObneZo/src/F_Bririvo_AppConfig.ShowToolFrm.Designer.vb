Imports JalviVia
Imports ObraBex

Partial Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcBRIRIVO As MyTabControl
    Friend WithEvents xtpTDN As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpTO As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpSIN As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpEinstelungen As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnFotoCount As ucNumber
    Friend WithEvents uctFilePath As ucText
    Friend WithEvents ucTOgrid As ucBRIRIVO_AppConfig
    Friend WithEvents ucTOOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTODetail As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTOProjOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTOProjDetail As ucBRIRIVO_AppConfigFields
    Friend WithEvents btsiEdit As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents ucTDNProjOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTDNProjDetail As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTDNOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTDNDetail As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTDNgrid As ucBRIRIVO_AppConfig
    Friend WithEvents ucSINOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucSINDetail As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucSINgrid As ucBRIRIVO_AppConfig
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExportConfig As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccToNew As ucCheckbox
    Friend WithEvents uccAbgebrochen As ucCheckbox
    Friend WithEvents uccUnterbrochen As ucCheckbox
    Friend WithEvents uccAbgelehnt As ucCheckbox
    Friend WithEvents uccAngenommen As ucCheckbox
    Friend WithEvents uccStorniert As ucCheckbox
    Friend WithEvents uctTDNPrufFeld As ucText
    Friend WithEvents uctTOScanFeld As ucText
    Friend WithEvents uccLagerort As ucCheckbox
    Friend WithEvents uccSinEdit As ucCheckbox
    Friend WithEvents uccSinNew As ucCheckbox
    Friend WithEvents uccToEdit As ucCheckbox
    Friend WithEvents uccAuftragsende As ucCheckbox
    Friend WithEvents uccAmLieferortAngekommen As ucCheckbox
    Friend WithEvents uccVerlasseRevier As ucCheckbox
    Friend WithEvents uccLfsErstellen As ucCheckbox
    Friend WithEvents uccFahreInsRevier As ucCheckbox
    Friend WithEvents uccUnterschrift As ucCheckbox
    Friend WithEvents uccAuftragsbeginn As ucCheckbox
    Friend WithEvents lcManuell As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcStatusAktivieren As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccAbgebrochenManuell As ucCheckbox
    Friend WithEvents uccUnterbrochenManuell As ucCheckbox
    Friend WithEvents uccAbgelehntManuell As ucCheckbox
    Friend WithEvents uccAngenommenManuell As ucCheckbox
    Friend WithEvents uccStorniertManuell As ucCheckbox
    Friend WithEvents uccAuftragsendeManuell As ucCheckbox
    Friend WithEvents uccAmLieferortAngekommenManuell As ucCheckbox
    Friend WithEvents uccVerlasseRevierManuell As ucCheckbox
    Friend WithEvents uccLfsErstellenManuell As ucCheckbox
    Friend WithEvents uccFahreInsRevierManuell As ucCheckbox
End Class
