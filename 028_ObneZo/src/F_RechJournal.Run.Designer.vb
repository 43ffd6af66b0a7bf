Imports DevExpress.XtraEditors

Partial Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcRechJournal As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcRechJournalDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXlS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcModule As GroupControl
    Private WithEvents tlRechJournal As DevExpress.XtraTreeList.TreeList
    Private WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ucdEinzugsdatum As ObraBex.ucDate
    Friend WithEvents ucdAktDatum As ObraBex.ucDate
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSEPA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btsiBelege As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents gcJournal As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJournalDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvJournal As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctTelefax As ObraBex.ucText
    Friend WithEvents uctTelefon As ObraBex.ucText
    Friend WithEvents uctORT As ObraBex.ucText
    Friend WithEvents uctPLZ As ObraBex.ucText
    Friend WithEvents uctStrasse As ObraBex.ucText
    Friend WithEvents uctGlaubigerID As ObraBex.ucText
    Friend WithEvents uctMandatNr As ObraBex.ucText

End Class
