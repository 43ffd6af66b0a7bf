' Declares the controls and working fields of a DevExpress ribbon form that pairs a grid with
' ribbon buttons for new, edit, save, cancel, delete, print preview, export to seven formats and
' close, with group controls placed by a layout control. The constructor calls InitializeComponent
' first, and Dispose frees the component container before handing over to the base form.
Imports System.Net.Mail
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZoServices
Imports JalviVia
Imports System.Text.Json
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_TSP_ERFASSART_TABELEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents so that methods in the partial class can bind to their events
    ''' through Handles clauses, which would not compile without it.
    ''' </summary>
    Friend WithEvents rcTabelle As Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As BarButtonItem
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiLoschen As BarButtonItem
    Friend WithEvents rpgExport As Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    ''' <summary>
    ''' The grid control hosts the grid view declared next, and that view holds the rows and
    ''' columns.
    ''' </summary>
    Friend WithEvents gcErfassart As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvErfassart As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents rpExport As Ribbon.RibbonPage
    Friend WithEvents lcGrids As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents gcRinde As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcME As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHS As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcgGrids As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciHA As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciGKL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciSTKL As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Declarations"

    ' ------------------------- Arbeitsvariable Module ----------------------------------------------------------------------------------------
    Private bolReadOnly As Boolean

    Private lastButton As BarButtonItem
    ''' <summary>
    ''' This is a Microsoft.VisualBasic.Collection, whose items are indexed from 1, not 0, and can
    ''' also be looked up by string key.
    ''' </summary>
    Private colString As Collection
    Private gvMem As C_GridView_Menu ' gibt den Grid-View mit einem Kontextmenü aus (rechte Maustaste)


#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents fields are set before any later code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Because AndAlso short-circuits, components is disposed only on an explicit Dispose call
        ' and never when it is Nothing, while finalizer calls pass False and skip this cleanup.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
