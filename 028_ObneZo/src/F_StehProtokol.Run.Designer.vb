Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Reporting

Partial Public Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcStehProtokol As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcStehProtokolDx As DevExpress.XtraBars.BarAndDockingController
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
    Friend WithEvents xtpStehProtokollKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpStamm As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents xtcStehProtokoll As XtraTabControl
    Friend WithEvents gcStamm As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStamm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcProtokolKopf As GroupControl
    Friend WithEvents uctNummer As ObraBex.MidetorTextEdit
    Friend WithEvents ucdProtokoll As ObraBex.MidetorDateEdit
    Friend WithEvents ucnKorr_Faktor As ObraBex.MidetorNumberEdit
    Friend WithEvents uchWuchsRegion As ObraBex.WfpHelpEdit
    Friend WithEvents uctZusatzText As ObraBex.MidetorTextEdit
    Friend WithEvents uchWaldbesitzer As ObraBex.WfpHelpEdit
    Friend WithEvents ucrBemerkungIntern As ObraBex.MidetorRtfEdit
    Friend WithEvents gcZusatzStatistik As GroupControl
End Class
