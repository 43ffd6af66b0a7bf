Partial Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcGeoTypObjectDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcGeoTypObject As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGeoTypObject As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcGeoTypObject As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpField As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents uctTableNamePhysical As ObraBex.ucText
    Friend WithEvents uctTableNameLogic As ObraBex.ucText
    Friend WithEvents ucrBemerkungKopf As ObraBex.ucRTF
    Friend WithEvents ucrBemerkungField As ObraBex.ucRTF
    Friend WithEvents uctDataType As ObraBex.ucText
    Friend WithEvents uctFieldNameLogic As ObraBex.ucText
    Friend WithEvents uccPflicht As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents bbiAbfrageAnzeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbfragePrufen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uccIstSystem As ObraBex.ucCheckbox
    Friend WithEvents uctFieldNamePhysical As ObraBex.ucText
End Class
