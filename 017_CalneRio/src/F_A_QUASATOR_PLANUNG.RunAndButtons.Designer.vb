Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports ObraBex.Core.Dx
Imports LanreTo.Comms
Imports LanreTo.Konstanten
Partial Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbQuasator As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcQuasatorDx As BarAndDockingController
    Private WithEvents pmExport As PopupMenu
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
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiQGIS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiQGISFlaeche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiKMLFlaeche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bbiFlaecheDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShowMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleZeigen As BarButtonItem
    Friend WithEvents bbiExportMap As BarButtonItem
    Friend WithEvents bbiAddPOI As BarButtonItem
    Friend WithEvents bbiAddText As BarButtonItem
    Friend WithEvents bbiShowLine As BarButtonItem
End Class
