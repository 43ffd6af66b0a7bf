Imports LanreTo.ViewModel.Kat

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_A_T_KAT_ADRESSE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents mvvmContext As DevExpress.Utils.MVVM.MVVMContext
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleLang As ObraBex.ucText
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    Friend WithEvents uccIstAusfuhrende As ObraBex.ucCheckbox
    Friend WithEvents uccIstBahn As ObraBex.ucCheckbox
    Friend WithEvents uchBahnTyp As ObraBex.ucHelp
    Friend WithEvents uccIstLieferant As ObraBex.ucCheckbox
    Friend WithEvents ucnAdrNrBis As ObraBex.ucNumber
    Friend WithEvents ucnAdrNrVon As ObraBex.ucNumber
    Friend WithEvents uccIstWaldbesitzer As ObraBex.ucCheckbox
    Friend WithEvents uctTyp As ObraBex.ucText
    Friend WithEvents uchSteuerart As ObraBex.ucHelp
    Friend WithEvents uccIstBearbeitbar As ObraBex.ucCheckbox
    Friend WithEvents uccIST_KALK_AUSSCHLIESSEN As ObraBex.ucCheckbox
    Friend WithEvents uccIST_PREISKALK_NICHT_ANZEIGEN As ObraBex.ucCheckbox
    Friend WithEvents gcVertrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRepVertragTemplate As ObraBex.ucHelp
    Friend WithEvents uctBezeichnungVertrag As ObraBex.ucText
    Friend WithEvents gcHabVermarktung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchUpdRechMwst As ObraBex.ucHelp
    Friend WithEvents uchUpdRechPreis As ObraBex.ucHelp
    Friend WithEvents uchUpdRechKunde As ObraBex.ucHelp
    Friend WithEvents gcVermarktung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccIstGutschrift2 As ObraBex.ucCheckbox
    Friend WithEvents uchRepLieferTemplate As ObraBex.ucHelp
    Friend WithEvents uccPreisFurAndereAdr As ObraBex.ucCheckbox
    Friend WithEvents uchRepTemplate As ObraBex.ucHelp
    Friend WithEvents uchHabArt As ObraBex.ucHelp
    Friend WithEvents uctBezeichnungAngebot As ObraBex.ucText
    Friend WithEvents uctBezeichnungRech As ObraBex.ucText
    Friend WithEvents uccIstRechnung As ObraBex.ucCheckbox
    Friend WithEvents uccIstAugangsRechnung As ObraBex.ucCheckbox
    Friend WithEvents bbiHistorie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccIstLeerHabart As ObraBex.ucCheckbox
    Friend WithEvents uccIST_HAB_ANZEIGEN As ObraBex.ucCheckbox
    Friend WithEvents uccIstRechnung2 As ObraBex.ucCheckbox

    Private bolReadOnly As Boolean
    Private viewModel As T_KAT_ADRESSE_ViewModel

    Private gvMem As JalviVia.C_GridView_Menu
End Class
