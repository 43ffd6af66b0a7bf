Imports System.Resources
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Class F_VermHolzZustTable
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage

    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcIZ As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents bbiAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiModel_Selektion As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelektion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSelektion As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiAnzahl As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rimpbMain As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents ripbMain As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmModelle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents gcIZ As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvIZ As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiLvSpaltenAusgewahlte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKombiModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKombiModel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiKombiModell As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rpgAusgewahltesData As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciGruppieren As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bsiZwischenSumme As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiWhere As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
End Class
