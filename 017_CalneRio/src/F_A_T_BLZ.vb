' Holds the designer-managed half of a DevExpress ribbon form: it declares the ribbon with its
' pages, groups and buttons, two group panels, a grid with its view, several input controls, and
' private state fields. The constructor calls InitializeComponent, and Dispose releases the
' components container before handing disposal to the base form.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports JalviVia.C_GridView_Menu

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_BLZ
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, Handles clauses elsewhere in the partial class attach
    ''' to whatever object the field currently holds, and assigning a new object moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbBLZ As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcBLZs As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumVon As ObraBex.ucDate
    Friend WithEvents uctBIC As ObraBex.ucText
    Friend WithEvents uchNationen As ObraBex.ucHelp
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcBLZ As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBLZ As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Until assigned, these hold the language defaults: False for the Booleans, 0 for the Integer,
    ''' Nothing for the String.
    ''' </summary>
    Private isReadOnly As Boolean
    Private bAusWahl As Boolean
    Private IdNation As Integer
    Private IdT_BLZ As String
    Private gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' Every field above starts as Nothing, and InitializeComponent runs before anything else in
    ''' the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' With Just My Code enabled, the debugger steps over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first; when disposing is False, managed
        ' objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
