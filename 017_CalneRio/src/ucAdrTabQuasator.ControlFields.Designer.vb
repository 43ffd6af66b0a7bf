Imports ObraBex

Partial Class ucAdrTabQuasator
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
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
    Friend WithEvents sccWO As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcQuasators As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctLang As ucText
    Friend WithEvents uctWO6 As ucText
    Friend WithEvents uctWO5 As ucText
    Friend WithEvents uctWO4 As ucText
    Friend WithEvents uctWO3 As ucText
    Friend WithEvents uctWO2 As ucText
    Friend WithEvents uchWOACLOrg As ucHelp
    Friend WithEvents ucnHektar As ucNumber
    Friend WithEvents uccWOUnzulassig As ucCheckbox
    Friend WithEvents ucnLDNR As ucNumber
    Friend WithEvents uctOrtsname As ucText
    Friend WithEvents uctWO1 As ucText
    Friend WithEvents uccStandart As ucCheckbox
    Friend WithEvents gcQuasator As DevExpress.XtraGrid.GridControl
End Class
