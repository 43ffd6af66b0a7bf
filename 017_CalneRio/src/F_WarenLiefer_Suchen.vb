' Declares the designer half of a ribbon form: a ribbon with two pages, a status bar,
' print-preview, export, selection and close buttons, a checked list box in a group control, a
' grid with its view, and two SVG image collections. The constructor builds these controls through
' InitializeComponent, and Dispose frees the components container before the base form cleans up.
Imports MidetorNGsystem.ModCommGl
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_WarenLiefer_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach directly to these controls' events.
    ''' </summary>
    Friend WithEvents rcWarenSuche As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbWarenSuche As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcWarenGr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents clbcWarenGr As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents gcWaren As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvWaren As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcAll As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bAusWahl As Boolean = False
    ''' <summary>
    ''' Starting as an empty string rather than Nothing means string operations on it do not throw
    ''' before it is assigned.
    ''' </summary>
    Private IdWarenKatalog As String = ""
    Private ID_RECH_KOPF As Integer
    Private strIdAclWhere As String = ""

    ''' <summary>
    ''' No New here, so this stays Nothing until assigned; calling its members earlier throws.
    ''' </summary>
    Private colString As Collection

    ''' <summary>
    ''' InitializeComponent must run first, since it creates every WithEvents control; reading them
    ''' before it returns finds Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, where managed objects must not be
        ' touched, and the Nothing check covers a form without a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
