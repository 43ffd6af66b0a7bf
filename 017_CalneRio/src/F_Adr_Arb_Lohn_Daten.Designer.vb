<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcLohnDaten As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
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
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents xtcLohnDaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpFerienguthaben As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpUberzeit As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDienstaltersgeschenk As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpVonDatumFrei1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpVonDatumFrei2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpSollstundenfaktor As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLohngruppe As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpVonBisDatumFrei1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpVonBisDatumFrei2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpVonBisDatumFrei3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcVonBisDatumFrei3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVonBisDatumFrei3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcUberzeit As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvUberzeit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDienstaltersgeschenk As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDienstaltersgeschenk As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcVonDatumFrei1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVonDatumFrei1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcVonDatumFrei2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVonDatumFrei2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcSollstundenfaktor As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSollstundenfaktor As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcLohngruppe As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLohngruppe As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcVonBisDatumFrei1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVonBisDatumFrei1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcVonBisDatumFrei2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVonBisDatumFrei2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcFerienguthaben As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFerienguthaben As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcFerienguthabenMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGuthabenFerien As ObraBex.ucNumber
    Friend WithEvents ucdDatumFerien As ObraBex.ucDate
    Friend WithEvents uccManuelleBuchungFerien As ObraBex.ucCheckbox
    Friend WithEvents gcUberzeitMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGuthabenUberzeit As ObraBex.ucNumber
    Friend WithEvents ucdDatumUberzeit As ObraBex.ucDate
    Friend WithEvents uccManuelleBuchungUberzeit As ObraBex.ucCheckbox
    Friend WithEvents gcDienstaltersgeschenkMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGuthabenDienstal As ObraBex.ucNumber
    Friend WithEvents ucdDatumDienstal As ObraBex.ucDate
    Friend WithEvents uccManuelleBuchungDienstal As ObraBex.ucCheckbox
    Friend WithEvents gcVonDatumFrei1Main As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGuthabenFreiGut1 As ObraBex.ucNumber
    Friend WithEvents ucdDatumFreiGut1 As ObraBex.ucDate
    Friend WithEvents gcVonDatumFrei2Main As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGuthabenFreiGut2 As ObraBex.ucNumber
    Friend WithEvents ucdDatumFreiGut2 As ObraBex.ucDate
    Friend WithEvents gcSollstundenfaktorMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnFaktorSollSt As ObraBex.ucNumber
    Friend WithEvents ucdDatumVonSollSt As ObraBex.ucDate
    Friend WithEvents gcVonBisDatumFrei3Main As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumBisFreiWert3 As ObraBex.ucDate
    Friend WithEvents ucnWertFreiWert3 As ObraBex.ucNumber
    Friend WithEvents ucdDatumVonFreiWert3 As ObraBex.ucDate
    Friend WithEvents ucdDatumBisSollSt As ObraBex.ucDate
    Friend WithEvents gcLohngruppeMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumBisLohnGr As ObraBex.ucDate
    Friend WithEvents ucdDatumVonLohnGr As ObraBex.ucDate
    Friend WithEvents gcVonBisDatumFrei1Main As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumBisFreiWert1 As ObraBex.ucDate
    Friend WithEvents ucnWertFreiWert1 As ObraBex.ucNumber
    Friend WithEvents ucdDatumVonFreiWert1 As ObraBex.ucDate
    Friend WithEvents gcVonBisDatumFrei2Main As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumBisFreiWert2 As ObraBex.ucDate
    Friend WithEvents ucnWertFreiWert2 As ObraBex.ucNumber
    Friend WithEvents ucdDatumVonFreiWert2 As ObraBex.ucDate
    Friend WithEvents uchMitarbeitFunktLohnGr As ObraBex.ucHelp
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uchArtikel As ObraBex.ucHelp
    Friend WithEvents ucnKostenSatz As ObraBex.ucNumber
    Friend WithEvents lcEur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccAktuellesDAG As ObraBex.ucCheckbox
    Friend WithEvents ucrBemerkung_VonBisDatumFrei3 As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_Lohngruppe As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_VonBisDatumFrei1 As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_VonBisDatumFrei2 As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_Ferienguthaben As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_Uberzeit As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_Dienstaltersgeschenk As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_VonDatumFrei1 As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_VonDatumFrei2 As ObraBex.ucRTF
    Friend WithEvents ucrBemerkung_Sollstundenfaktor As ObraBex.ucRTF
    Friend WithEvents uccManuelleBuchungGuthabenFrei1 As ObraBex.ucCheckbox
    Friend WithEvents uccManuelleBuchungGuthabenFrei2 As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    Private ID_ADR As Integer
    Private bolChange As Boolean
End Class
