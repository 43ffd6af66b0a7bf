Partial Class F_AdresseDM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents dmAdr As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents wvAdr As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents docAdr1 As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RepositoryItemRibbonSearchEdit1 As DevExpress.XtraBars.Ribbon.Internal.RepositoryItemRibbonSearchEdit
    Friend WithEvents RepositoryItemRibbonSearchEdit2 As DevExpress.XtraBars.Ribbon.Internal.RepositoryItemRibbonSearchEdit
    Friend WithEvents docZuAdr As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docBank As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docKategorie As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RepositoryItemRibbonSearchEdit3 As DevExpress.XtraBars.Ribbon.Internal.RepositoryItemRibbonSearchEdit
    Friend WithEvents docWB As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZert As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docBeitrag As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docGebuhren As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docJournal As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RepositoryItemRibbonSearchEdit4 As DevExpress.XtraBars.Ribbon.Internal.RepositoryItemRibbonSearchEdit
    Friend WithEvents docDokumente As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docBelege As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docGemarkung As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docQuasator As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docLohn As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docLager As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docFoerderung As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition5 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition5 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents bbiAclBerichtInfoKopf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAclBerichtInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAclBerichtInfoFuss As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiJALVEVIAVersand As DevExpress.XtraBars.BarButtonItem
End Class
