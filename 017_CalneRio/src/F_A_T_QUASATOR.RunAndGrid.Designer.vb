Partial Class F_A_T_QUASATOR
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
  Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents rsbQuasator As DevExpress.XtraBars.Ribbon.RibbonStatusBar
  Private WithEvents badcQuasatorDx As DevExpress.XtraBars.BarAndDockingController
  Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
  Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents gcQuasator As DevExpress.XtraGrid.GridControl
  Friend WithEvents gvQuasator As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents gcQuasators As DevExpress.XtraEditors.GroupControl
  Friend WithEvents ucnHektar As ObraBex.ucNumber
  Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
  Friend WithEvents ucnLDNR As ObraBex.ucNumber
  Friend WithEvents ucnID As ObraBex.ucNumber
  Friend WithEvents uctOrtsname As ObraBex.ucText
  Friend WithEvents uctWO1 As ObraBex.ucText
  Friend WithEvents uccStandart As ObraBex.ucCheckbox
  Friend WithEvents uchACL As ObraBex.ucHelp
  Friend WithEvents uctWO6 As ObraBex.ucText
  Friend WithEvents uctWO5 As ObraBex.ucText
  Friend WithEvents uctWO4 As ObraBex.ucText
  Friend WithEvents uctWO3 As ObraBex.ucText
  Friend WithEvents uctWO2 As ObraBex.ucText
  Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiexportToHTML As DevExpress.XtraBars.BarButtonItem
End Class
