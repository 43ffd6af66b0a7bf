Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Partial Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Friend WithEvents rcAdr As Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiSpeichernClose As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bbiInfo As BarButtonItem
    Friend WithEvents bbiNeu As BarButtonItem
    Friend WithEvents bbiLoschen As BarButtonItem
    Friend WithEvents bbiAlert As BarButtonItem
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents bbiAusdruck As BarButtonItem
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents bbiR_ADR01 As BarButtonItem
    Friend WithEvents bbiR_ADR02 As BarButtonItem
    Friend WithEvents bbiDocNeu As BarButtonItem
    Friend WithEvents bbiDocOpen As BarButtonItem
    Friend WithEvents bbiDocLoschen As BarButtonItem
    Friend WithEvents rpMainMenu As Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents rpgDokument As Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As Ribbon.RibbonPage
    Friend WithEvents rpgExport As Ribbon.RibbonPageGroup
    Private WithEvents pmExport As PopupMenu
    Private WithEvents pmReport As PopupMenu
    Friend WithEvents bbiExportLeistKalkul As BarButtonItem
    Friend WithEvents xtcFOERDER As JalviVia.MyTabControl
    Friend WithEvents xtpForderungKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccForderung As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcFoerderung As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFoerderung As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcFoerderungPlatz As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdAusstellungsdatum As ObraBex.ucDate
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
