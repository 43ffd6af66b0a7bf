' Declares the designer-side half of a DevExpress ribbon form: a ribbon with action and export
' pages, two group controls holding number, text, checkbox and help input controls, a grid with
' its view, and two SVG image collections. The constructor only calls InitializeComponent, and
' Dispose releases the component container before the base form cleans up.
Imports DevExpress.Utils
Imports ObraBex
Imports CalbeTra
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports JalviVia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_STKL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on each control field lets event handlers bind to that control through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    ''' <summary>
    ''' The record actions are new, edit, save, cancel and delete.
    ''' </summary>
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
    ''' <summary>
    ''' There is one button per export format: HTML, XLSX, PDF, text, XLS, RTF and MHT.
    ''' </summary>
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
    Friend WithEvents ucnDmBisOr As ucNumber
    Friend WithEvents ucnDmVonOr As ucNumber
    Friend WithEvents ucnDmBis As ucNumber
    Friend WithEvents ucnDmVon As ucNumber
    Friend WithEvents ucnNummer As ucNumber
    Friend WithEvents uccUnzulassig As ucCheckbox
    Friend WithEvents ucnLDNR As ucNumber
    Friend WithEvents ucnID As ucNumber
    Friend WithEvents uctLang As ucText
    Friend WithEvents uctKurz As ucText
    Friend WithEvents uccStandart As ucCheckbox
    Friend WithEvents gcSTKL As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSTKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchTSM_STKLG_WPV As ucHelp
    Friend WithEvents uchTSM_STKLG_FREE1 As ucHelp
    Friend WithEvents uchTSM_STKLG_FORD As ucHelp
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection

    ''' <summary>
    ''' Starts as False, the Boolean default, because nothing in this file assigns it.
    ''' </summary>
    Dim bolReadOnly As Boolean
    ''' <summary>
    ''' Holds Nothing until some code assigns it, since this file never creates it.
    ''' </summary>
    Dim gvMem As C_GridView_Menu

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, not from the finalizer, so managed
        ' components are released only on that path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
