Partial Class F_Rech_AutomAbrech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcRechWaren As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcFWJDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXlS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAuswahl As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcAbr As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAbr As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiKopfdaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStorno As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTabellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDruck As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAusdruckProbe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusText1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusText2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbschlag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
End Class
