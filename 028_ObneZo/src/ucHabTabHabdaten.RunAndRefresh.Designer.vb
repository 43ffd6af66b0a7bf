Imports DevExpress.Utils
Imports DevExpress.XtraBars

Partial Class ucHabTabHabdaten
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents bbiNeu As BarButtonItem
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiLoschen As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiInfo As BarButtonItem
    Friend WithEvents bbiHDSUbernehmen As BarButtonItem
    Friend WithEvents bbiEinzelstamm As BarButtonItem
    Friend WithEvents bbiSpeichernClose As BarButtonItem
    Friend WithEvents bbiRechDefault As BarButtonItem
    Friend WithEvents bbiVertikal As BarButtonItem
    Friend WithEvents bbiHorizontal As BarButtonItem
    Friend WithEvents bbiMengen As BarButtonItem
    Friend WithEvents bbiMantel As BarButtonItem
    Friend WithEvents bbiDocNeu As BarButtonItem
    Friend WithEvents bbiDocOpen As BarButtonItem
    Friend WithEvents bbiDocLoschen As BarButtonItem
    Friend WithEvents bsiModel_SpaltenPolter As BarSubItem
    Friend WithEvents bbiModelleHabdaten As BarButtonItem
    Friend WithEvents bsiModel_SpaltenHabdaten As BarSubItem
    Friend WithEvents bbiHoehen As BarButtonItem
    Friend WithEvents bbiAusdruckEinfachHolz As BarButtonItem
    Friend WithEvents BarButtonItem2 As BarButtonItem
    Friend WithEvents bbiEmailHab As BarButtonItem
    Friend WithEvents bsiRepTemplate As BarSubItem
    Friend WithEvents bbiCursorSteuerung As BarButtonItem
End Class
