Imports DevExpress.Utils.Text
Imports DevExpress.XtraBars

Partial Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciFormSkin As DevExpress.XtraBars.BarCheckItem
    Private WithEvents pmAppearance As DevExpress.XtraBars.PopupMenu
    Private WithEvents gddSkins As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents bbiSelektion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelektionKI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSelektion As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSkins As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiVertreterL As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiBenutzer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiVertreter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiIZ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmModelle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiFullTextSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruckEinfachHolz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_WPV01 As BarButtonItem
    Friend WithEvents bbiR_VERTR01 As BarButtonItem
    Friend WithEvents bbiR_Adr01 As BarButtonItem
    Friend WithEvents bbiOutlookContactSynch As BarButtonItem
    Friend WithEvents bbiR_Adr02 As BarButtonItem
    Friend WithEvents bbiR_HAB As BarButtonItem
    Friend WithEvents bbiR_HAB01 As BarButtonItem
    Friend WithEvents bbiTest As BarButtonItem
    Friend WithEvents pmReportWPV As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmReportVERTR As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmReportAdr As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmReportHAB As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bsiLizenz As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiListViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKombiModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiKombiModell As DevExpress.XtraBars.BarSubItem
End Class
