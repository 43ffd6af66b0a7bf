' Declares the controls of a ribbon form: a ribbon with action, export and close groups, a status
' bar, two group boxes holding number, text and checkbox editors, a grid with its view, and two
' SVG image collections. The constructor only calls InitializeComponent, and Dispose releases the
' component container before passing disposal to the base ribbon form.
Imports DevExpress.Utils.CommonDialogs.Internal
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraPrinting.Export.Pdf
Imports JalviVia
Imports JalviVia.C_GridView_Menu
Imports ObneZoEnt

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_STEUERART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rsbSteuerart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' These buttons cover creating, editing, saving, cancelling and deleting, then print preview,
    ''' export and closing. WithEvents lets handlers subscribe to their clicks through Handles
    ''' clauses.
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
    ''' There is one button per export format: HTML, XLSX, PDF, text, XLS, RTF and MHT.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSteuerart As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' The grid control shows its data through the GridView declared next, which holds the columns
    ''' and row state.
    ''' </summary>
    Friend WithEvents gcSteuer As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSteuer As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
#Region "Form: Grid Menu"
    Private gvMem As C_GridView_Menu

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, where disposing is True. On the
        ' finalizer path, managed objects are left alone, and the container may be Nothing when no
        ' component was added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, so its own resources are freed as well.
        MyBase.Dispose(disposing)
    End Sub
End Class
