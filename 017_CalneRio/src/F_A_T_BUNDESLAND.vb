' Declares a DevExpress ribbon form that pairs an editable grid with a panel of input controls. A
' ribbon offers record actions (new, edit, save, cancel, delete), print preview, export to several
' file formats and close, and the grid and panel sit in group controls. The WithEvents fields let
' handler methods bind to these controls' events with Handles clauses. The constructor builds
' everything through InitializeComponent, and Dispose releases the designer's component container
' before the base form cleans up.
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_BUNDESLAND
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    'Was jedes Formular haben muss! (EVENTS)

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ribbon control hosts both ribbon pages, and the page groups collect the bar buttons
    ''' declared below.
    ''' </summary>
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
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchNationen As ObraBex.ucHelp
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' The grid control displays data through the grid view declared on the next line.
    ''' </summary>
    Friend WithEvents gcBundesland As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBundesland As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    '_______________________________________________________________________________________________
    Private isReadOnly As Boolean
    Private gvMem As C_GridView_Menu
    Public Sub New()

        ' The control fields stay Nothing until InitializeComponent creates them, so any code that
        ' touches a control must run after this call.
        Me.InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container stays Nothing when no designer components were added, and AndAlso skips
        ' the call in that case. When disposing is False, the call comes from finalization, and
        ' managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path so the form's own resources are released as well.
        MyBase.Dispose(disposing)
    End Sub

End Class
