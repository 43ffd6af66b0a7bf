Partial Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcEinstell As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem

    Private WithEvents badcMainDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents xtpIMP_EXP As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcImpExp As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcProtokoll As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgDeleteLog As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents ucdDeleteTo As ObraBex.ucDate
    Friend WithEvents sbDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcAdrWPV As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAdr As ObraBex.ucHelp
    Friend WithEvents uchWPV As ObraBex.ucHelp
    Friend WithEvents sbAdrExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAdrImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents xtpSyncPathAdr As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcSync As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSyncPathAdr As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSyncPathAdr As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucPathSyncExport As ObraBex.ucPathChooser
    Friend WithEvents ucPathSyncImport As ObraBex.ucPathChooser
    Friend WithEvents xtpPath As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcPath As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucPathObneZoPortServices As ObraBex.ucPathChooser
    Friend WithEvents ucPathTemplates As ObraBex.ucPathChooser
    Friend WithEvents UcPathAdresseDokumenten As ObraBex.ucPathChooser
    Friend WithEvents ucPathAusdruckeTemp As ObraBex.ucPathChooser
    Friend WithEvents xtpMap As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcQgis As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbQGISPath As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctGISPath As ObraBex.ucText
    Friend WithEvents ofdGgis As OpenFileDialog
    Friend WithEvents ucPathNGgis As ObraBex.ucPathChooser
    Friend WithEvents xtpLicence As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcLizenz_Key As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiLizenz As DevExpress.XtraBars.BarButtonItem
    Private WithEvents gcLicence As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLicence As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCAP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colANZAHL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMODULE_KEY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
End Class
