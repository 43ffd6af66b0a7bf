Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Partial Class F_A_GEPLANTE_AUFGABEN
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  Friend WithEvents rcGepAufgaben As RibbonControl
  Friend WithEvents rpMainMenu As RibbonPage
  Friend WithEvents rpgAktionen As Ribbon.RibbonPageGroup
  Friend WithEvents RibbonStatusBar As Ribbon.RibbonStatusBar
  Private WithEvents badcGepAufgabenDx As BarAndDockingController
  Friend WithEvents rpgExport As Ribbon.RibbonPageGroup
  Friend WithEvents rpgClose As Ribbon.RibbonPageGroup
  Friend WithEvents bbiNeu As BarButtonItem
  Friend WithEvents bbiBearbeiten As BarButtonItem
  Friend WithEvents bbiSpeichern As BarButtonItem
  Friend WithEvents bbiAbbrechen As BarButtonItem
  Friend WithEvents bbiLoschen As BarButtonItem
  Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
  Private WithEvents pmExport As PopupMenu
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents rpExport As RibbonPage
  Friend WithEvents bbiAbfragePrufen As BarButtonItem
  Friend WithEvents rpgAbfrage As Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents bbiShowEvents As BarButtonItem
    Friend WithEvents bbiServiceInfo As BarButtonItem
  Friend WithEvents gcForm As Global.DevExpress.XtraEditors.GroupControl
  Friend WithEvents gcMain As Global.DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcStatusValue As Global.DevExpress.XtraEditors.LabelControl
    Friend WithEvents peStatus As Global.DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lcStatus As Global.DevExpress.XtraEditors.LabelControl
  Friend WithEvents uccOhneTran As Global.ObraBex.ucCheckbox
  Friend WithEvents ucrFehler As Global.ObraBex.ucRTF
  Friend WithEvents ucrSQL As Global.ObraBex.ucRTF
  Friend WithEvents ucnStunden As Global.ObraBex.ucNumber
  Friend WithEvents LabelControl1 As Global.DevExpress.XtraEditors.LabelControl
  Friend WithEvents uccUnzulassig As Global.ObraBex.ucCheckbox
  Friend WithEvents ucnMinuten As Global.ObraBex.ucNumber
  Friend WithEvents LabelControl4 As Global.DevExpress.XtraEditors.LabelControl
  Friend WithEvents ucnLDNR As Global.ObraBex.ucNumber
  Friend WithEvents ucnTage As Global.ObraBex.ucNumber
  Friend WithEvents lcMinutes As Global.DevExpress.XtraEditors.LabelControl
  Friend WithEvents lcNachste As Global.DevExpress.XtraEditors.LabelControl
  Friend WithEvents teNachste As DevExpress.XtraEditors.TimeEdit
End Class
