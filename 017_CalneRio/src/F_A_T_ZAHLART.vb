' Declares the controls of a partial ribbon form: group controls, ObraBex number, text and
' checkbox editors, a grid with its view, a ribbon with button items, pages and page groups, a
' status bar and two SVG image collections. The constructor runs InitializeComponent to create
' them, and Dispose releases the components container before the base form is disposed. Two
' private fields, a Boolean starting False and a C_GridView_Menu reference, hold state for the
' class.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout
Imports ObraBex
Imports JalviVia
Imports JalviVia.GlobalMethods
Imports CalbeTra
Imports ObneZoMsgFrmCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_ZAHLART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' These WithEvents editor fields stay Nothing until InitializeComponent assigns them, so
    ''' handlers on them can only fire after construction.
    ''' </summary>
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' The grid control shows its data through the gvZahlart view declared next.
    ''' </summary>
    Friend WithEvents gcZahlart As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZahlart As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    ''' <summary>
    ''' The bar button items are grouped by the ribbon pages and page groups declared below.
    ''' </summary>
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Each export button differs only by its target format, and all of them sit beside the general
    ''' bbiExport item.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uccIstSepa As ObraBex.ucCheckbox
    Friend WithEvents uccEinRech As ObraBex.ucCheckbox
    Friend WithEvents uccAusRech As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean = False

    ''' <summary>
    ''' Neither this declaration nor the constructor sets gvMem, so it is Nothing until assigned.
    ''' </summary>
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field above is Nothing until it
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when no container was created, so the check prevents a
        ' NullReferenceException; the container is disposed only on an explicit Dispose call,
        ' never from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
