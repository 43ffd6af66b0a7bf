Partial Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcIZ As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents sccIZ As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents tlIZ As DevExpress.XtraTreeList.TreeList
    Private WithEvents colKey As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents pbBackgPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents bbiAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciFullView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciFindenView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiModel_Selektion As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiResetDXconfig As DevExpress.XtraBars.BarButtonItem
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
    Friend WithEvents beiProgressBarMarq As DevExpress.XtraBars.BarEditItem
    Friend WithEvents rimpbMain As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents beiProgressBar As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ripbMain As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
End Class
