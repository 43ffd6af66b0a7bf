Partial Class ucHabTabLosdaten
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
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStartPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEndPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShowRoute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClerarRoute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRechDefault As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVertikal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHorizontal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciGesperrt As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiAusfuhren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModelleLos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_SpaltenLos As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAusdruckEinfachHolz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailHab As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiPreiskalkulation As DevExpress.XtraBars.BarButtonItem
End Class
