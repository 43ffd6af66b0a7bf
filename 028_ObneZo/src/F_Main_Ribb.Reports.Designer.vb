Partial Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcMainDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents sccMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents nbc As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem3 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem4 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroup2 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem2 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroup3 As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents tl As DevExpress.XtraTreeList.TreeList
    Private WithEvents colKey As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents llTreeviewDoubleClick As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcLV As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiACL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiBenutzerL As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiProductVersion As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rpTools As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAppearance As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rgbiSkins As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents bbiAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciFullView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciFindenView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiModel_Selektion As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiResetDXconfig As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
End Class
