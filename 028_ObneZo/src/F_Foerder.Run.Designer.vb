Imports ObraBex

Partial Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcVertrag As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents pmReportPreview As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExportRep As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents RepositoryItemToggleSwitch1 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents RepositoryItemToggleSwitch2 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiReportPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiUnterschrift As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciUnterschrift As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents rpgUnterschrift As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents xtc As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpLeistungskalkulation As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpTatigkeitsnachweis As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDokumente As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcLeistKalkul As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLeistKalkul As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctNummer As ucText
    Friend WithEvents uchADR_WB As ucHelp
    Friend WithEvents uchZuwendungsbesch As ucHelp
    Friend WithEvents uctZugehorigeFBG As ucText
    Friend WithEvents uchKategorie As ucHelp
    Friend WithEvents ucdLaufzeit_bis As ucDate
    Friend WithEvents ucdLaufzeit_von As ucDate
    Friend WithEvents uchACLOrg As ucHelp
    Friend WithEvents ucrBemerkung As ucRTF
    Friend WithEvents uctFreigegeben_von As ucText
    Friend WithEvents ucdFreigegeben_am As ucDate
    Friend WithEvents rilue As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents pvPdf As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents gcTatigkeit As DevExpress.XtraGrid.GridControl
End Class
