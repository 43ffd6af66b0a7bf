' Declares the controls of a ribbon form: a ribbon with pages and groups for actions, export and
' closing; a status bar; a grid with its view; and checkbox, number and text editors inside group
' controls. The constructor builds these controls through InitializeComponent, and Dispose later
' releases the designer's component container. The WithEvents fields let event handlers in the
' partial class bind to these controls by name.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Filtering.Templates
Imports JalviVia
Imports ObraBex
Imports ObraBex.G_Collect
Imports ObraBex.G_Collect_Shared
Imports ObraBex.G_Convert
Imports ObraBex.G_DateTime
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_LIEFERART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field below is Nothing until it
    ''' has created and placed the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only during an explicit Dispose, and only if the designer
        ' created a container; a finalizer call passes disposing False and skips this.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base RibbonForm is always disposed, even when there is no container, so its own
        ' resources are released too.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let Handles clauses attach to these ribbon items, for example when a
    ''' button is clicked.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbGKL As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' These ObraBex editors hold the values of one record, while the grid below shows the list of
    ''' records.
    ''' </summary>
    Friend WithEvents uccVerkaufArt As ObraBex.ucCheckbox
    Friend WithEvents uccEinkaufArt As ObraBex.ucCheckbox
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcLieferart As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLieferart As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uccStandart_VK As ObraBex.ucCheckbox
    ''' <summary>
    ''' SVG image collections provide the small and large icons used by the ribbon buttons.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccEudrPflicht As ObraBex.ucCheckbox

#Region "Globale Sachen"
#Region "globale Form Variablen"
    ''' <summary>
    ''' Form-level state for the partial class, set outside InitializeComponent.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private gvMenu As C_GridView_Menu
#End Region
#End Region

End Class
