Partial Class F_A_T_ACL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbACL As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcACLx As DevExpress.XtraBars.BarAndDockingController

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeuSubLevel As DevExpress.XtraBars.BarButtonItem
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
    Friend WithEvents bbiNeuZentrale As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrufen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUpACL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDownACL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcAccessLevel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctVerm_Bezeich As ObraBex.ucText
    Friend WithEvents lcACL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnCntLevel As ObraBex.ucNumber
    Friend WithEvents ucnACL0 As ObraBex.ucNumber
    Friend WithEvents ucnACL1 As ObraBex.ucNumber
    Friend WithEvents ucnACL2 As ObraBex.ucNumber
    Friend WithEvents ucnACL3 As ObraBex.ucNumber
    Friend WithEvents ucnACL4 As ObraBex.ucNumber
    Friend WithEvents uctACL As ObraBex.ucText
    Friend WithEvents uchAdr As ObraBex.ucHelp
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents gcACL As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLevel3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvLevel2 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
