Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraLayout
Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcVertrag As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents dmVertrag As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents wvVertrag As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents docVertragKopf As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents bbiKundeAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailVertrag As DevExpress.XtraBars.BarButtonItem
    Private WithEvents pmReportPreview As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiAusdruckProbe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgExportRep As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents docKunde As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docAbschlag As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RepositoryItemToggleSwitch1 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents RepositoryItemToggleSwitch2 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents docMengen As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docPreis As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAuswahlen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciGesperrt As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAlleACL As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents docPDF As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZUSTEXT_RTF1 As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZUSTEXT_RTF2 As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents bbiSollmengeLiefer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents docLiefer As Document
    Friend WithEvents bbiKundeOhne As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiReportPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiArtPos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents docARTIKEL As DevExpress.XtraBars.Docking2010.Views.Widget.Document

End Class
