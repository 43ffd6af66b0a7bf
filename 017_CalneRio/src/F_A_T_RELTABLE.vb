' Defines the fields and lifetime plumbing for a DevExpress ribbon form that pairs a grid with
' single-record editors and ribbon actions for new, edit, save, cancel, delete, select, print
' preview and several export formats. The constructor calls InitializeComponent, which is where
' the WithEvents controls get their instances. Disposal releases the components container before
' handing off to the base form. The private fields below hold per-form state such as read-only and
' selection flags, a selected ID and caption text.
Option Explicit On
Option Infer On
Imports LanreTo.ObneZo_enType
Imports LanreTo.ObneZo_Help
Imports CalbeTra.GL_enType
Imports CalbeTra.GL_Help
Imports JalviVia
Imports JalviVia.GL_DxHelp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_RELTABLE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Because these fields are declared WithEvents, any Handles clauses bound to them attach only
    ''' when the field is assigned and detach when it is reassigned.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    ''' <summary>
    ''' Container for non-visual components; Dispose releases it together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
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
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchACL As ObraBex.ucHelp
    Friend WithEvents uccIstStammExp As ObraBex.ucCheckbox
    Friend WithEvents uchReltableTyp As ObraBex.ucHelp
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcReltable As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvReltable As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucrBeschreibung As ObraBex.ucRTF
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' These start at language defaults until assigned: False for the Booleans, 0 for the Integers,
    ''' Nothing for the Strings and gvMem.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private bolHelp As Boolean
    Private selectedValueID As Integer
    ''' <summary>
    ''' Explicitly initialised to False, which matches the Boolean default.
    ''' </summary>
    Private istAusWahl As Boolean = False
    Private formTag As String
    Private formCaption As String
    Private IdT_ReltableTyp As Integer
    Private IdACL As Integer
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run before the form is used, so that the WithEvents fields are
    ''' assigned and their handlers are attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method rather than stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call (disposing True) releases managed components, and the
        ' Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not components existed, so the ribbon form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
