Partial Class F_A_GTO_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbGTO As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcGTODx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiKMLFlaeche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFlaecheDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleZeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPOI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPolygon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddLine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiGeoShapeImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
End Class
