' Declares the designer half of a ribbon form. The form has a ribbon with an action group (new,
' edit, save, cancel, delete), an export page with one button per output format, and a close
' group. It also holds a status bar, a grid control with its grid view, two group controls with
' text, number, checkbox and help editors, and two SVG image collections. The constructor builds
' the controls through InitializeComponent, and Dispose releases the component container before
' the base form cleans up.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Drawing.Printing
Imports JalviVia
Imports ObraBex
Imports LanreTo


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_HOLZART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets methods of this partial class attach to their events
    ''' with Handles clauses, and Friend access makes them reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbHolzart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHolz As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchTSM_HAG_FREE1 As ObraBex.ucHelp
    Friend WithEvents uchTSM_HAG_FORD As ObraBex.ucHelp
    Friend WithEvents uchRindenkennz As ObraBex.ucHelp
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents uchTSM_HAG As ObraBex.ucHelp
    Friend WithEvents uccIstLNH As ObraBex.ucCheckbox
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcHolzart As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHolzart As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Holds False until something assigns it.
    ''' </summary>
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Stays Nothing until assigned, so any use must follow an assignment.
    ''' </summary>
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent runs, so this call must come before
    ''' any code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing when no container-owned components exist. When disposing is
        ' False (a finalizer call), managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path so the base form still releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
