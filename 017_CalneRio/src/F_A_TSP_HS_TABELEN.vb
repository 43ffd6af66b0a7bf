' Declares the designer half of a DevExpress ribbon form: a ribbon with pages, groups and bar
' button items, a status bar, a grid control with its view, a layout control holding group
' controls, and two SVG image collections. The constructor runs InitializeComponent, and Dispose
' releases the components container before the base form cleans up.
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports CalbeTra.C_AppPath
Imports JalviVia
Imports CalbeTra

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_TSP_HS_TABELEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets the other part of this partial class attach handlers
    ''' through Handles clauses.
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
    Friend WithEvents gcSorte As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSorte As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents lcGrids As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents gcSTKL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcGKL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHA As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcgGrids As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciHA As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciGKL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciSTKL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcForms As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Class-level Dim fields are Private; this flag is False until code assigns it.
    ''' </summary>
    Dim bolReadOnly As Boolean
    ''' <summary>
    ''' This field is Nothing until code assigns it.
    ''' </summary>
    Dim lastButton As BarButtonItem

    ''' <summary>
    ''' The Visual Basic Collection type is one-based, unlike most .NET lists, and is Nothing until
    ''' created.
    ''' </summary>
    Dim colString As Collection
    Dim gvMem As C_GridView_Menu

    ''' <summary>
    ''' Code added to this constructor belongs after InitializeComponent, so that it sees the
    ''' controls set up there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, so it is disposed only when present; when disposing is
        ' False, only the base cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub
End Class
