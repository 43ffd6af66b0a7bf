Partial Class ucHabTabPolterdaten
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGmapRoute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAllePolter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPolterPosition As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRechDefault As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusfuhren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModellePolter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_SpaltenPolter As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAusdruckEinfachHolz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailHab As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiPreiskalkulation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLosNeubildung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuftrag As DevExpress.XtraBars.BarButtonItem
End Class
