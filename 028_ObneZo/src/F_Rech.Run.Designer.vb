Partial Class F_Rech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcRech As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents dmRechnung As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents wvRechnung As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem

    Private WithEvents pmReportPreview As DevExpress.XtraBars.PopupMenu

    Friend WithEvents bbiEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKundeAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruckProbe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarToggleSwitchItem2 As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bbiKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiHIZ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiArtPos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiArtSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLieferschein As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciGesperrt As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents docKunde As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docKopf As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docArtikel As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docpdf As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docAbschlag As DevExpress.XtraBars.Docking2010.Views.Widget.Document

    Friend WithEvents docHolz As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZusTextRTF As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZusTextRTF2 As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docVertrag As DevExpress.XtraBars.Docking2010.Views.Widget.Document

    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
End Class
