' Declares the designer half of a DevExpress ribbon form: a ribbon with buttons for new,
' new-with-copy, edit, save, cancel, delete, print preview, several export formats and close, plus
' a group of entry controls and a grid with its view. The constructor builds these controls
' through InitializeComponent, and Dispose frees the components container before the base form's
' own disposal. Every control field is WithEvents, so Handles clauses in other parts of this
' partial class can attach to its events.
Imports DevExpress.XtraBars
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_TSP_UFAKT_MWH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
    Friend WithEvents bbiNeuUndKopie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents ucnUfakt4 As ObraBex.ucNumber
    Friend WithEvents ucnUfakt3 As ObraBex.ucNumber
    Friend WithEvents ucnUfakt2 As ObraBex.ucNumber
    Friend WithEvents ucnUfakt1 As ObraBex.ucNumber
    Friend WithEvents uchGKL As ObraBex.ucHelp
    Friend WithEvents uchHS As ObraBex.ucHelp
    Friend WithEvents uchHA As ObraBex.ucHelp
    Friend WithEvents ucnOrdnung As ObraBex.ucNumber
    ''' <summary>
    ''' The grid control displays data through the grid view declared next to it.
    ''' </summary>
    Friend WithEvents gcUfakt As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvUfakt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' A Boolean starts as False, so the form is not read-only until code assigns this flag.
    ''' </summary>
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' Nothing until a bar button is assigned to it.
    ''' </summary>
    Private lastButton As BarButtonItem
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run before anything else so that the WithEvents fields refer to
    ''' live controls when handlers or callers first touch them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, hence the check. When disposing is False the call comes
        ' from finalization, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the ribbon form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
