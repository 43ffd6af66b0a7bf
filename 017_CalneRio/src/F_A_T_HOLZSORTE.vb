' Holds the designer-managed part of a ribbon form that pairs a grid with a group of field editors
' and ribbon buttons for new, edit, save, cancel, delete, close, print preview and several export
' formats. Every control is declared WithEvents so Handles clauses in the class can bind to it.
' The constructor builds the controls, and Dispose releases the component container before the
' base form.
Imports DevExpress.Utils
Imports DevExpress.Utils.Animation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList.Import
Imports Microsoft.VisualBasic.ApplicationServices
Imports JalviVia.C_GridFunc
Imports JalviVia.C_MenuFunc
Imports JalviVia.C_ImportExportDx
Imports ObraBex.CL01_ClassInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_HOLZSORTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new instance moves any Handles bindings to
    ''' that instance.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbHolzsorte As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These are the export buttons, one for each target format (PDF, XLS, XLSX, HTML, text, MHT,
    ''' RTF).
    ''' </summary>
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHolzSort As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' These editors are Friend, so other code in the same assembly can read or set them directly.
    ''' </summary>
    Friend WithEvents uchTSM_HSG_FREE1 As ObraBex.ucHelp
    Friend WithEvents uchTSM_HSG_FORD As ObraBex.ucHelp
    Friend WithEvents uccCalcMengeMWh As ObraBex.ucCheckbox
    Friend WithEvents uccCalcStkl As ObraBex.ucCheckbox
    Friend WithEvents uchMWST As ObraBex.ucHelp
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents uchTSM_HSG As ObraBex.ucHelp
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' The GridControl hosts the grid, and the GridView controls how its columns and rows are
    ''' shown.
    ''' </summary>
    Friend WithEvents gcHolzsorte As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHolzsorte As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uccCalcMengeTRANSP As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccNHholz As ObraBex.ucCheckbox
    Friend WithEvents uchEudrNHM As ObraBex.ucHelp
    Friend WithEvents uchSureZertTyp As ObraBex.ucHelp

    ''' <summary>
    ''' This flag starts as False by Visual Basic default until something in the class sets it.
    ''' </summary>
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' This field is Nothing until it is assigned, so any code that uses it must run after that
    ''' assignment.
    ''' </summary>
    Private gvMenu As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because the control fields stay Nothing until it creates
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False (a finalizer call), managed components are skipped, and
        ' components can be Nothing if the designer created none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, releasing the form's handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
