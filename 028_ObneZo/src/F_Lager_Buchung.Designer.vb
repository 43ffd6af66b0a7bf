Partial Class F_Lager_Buchung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcData As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcMe2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnMenge2 As ObraBex.ucNumber
    Friend WithEvents uchQuelllager As ObraBex.ucHelp
    Friend WithEvents uchQualitat As ObraBex.ucHelp
    Friend WithEvents lcMe1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnMenge1 As ObraBex.ucNumber
    Friend WithEvents ucdDatum As ObraBex.ucDate
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcLager As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLager As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiHABauswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents teInventur As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcMe3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLagerStand As ObraBex.ucNumber
    Friend WithEvents ucnPreisEinh2 As ObraBex.ucNumber
    Friend WithEvents ucnPreisEinh1 As ObraBex.ucNumber
    Friend WithEvents lcMe2a As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcMe1a As DevExpress.XtraEditors.LabelControl
End Class
