' Declares the designer-side half of a DevExpress ribbon form: a ribbon with action, export and
' close page groups, a status bar, bar buttons, two group panels holding ObraBex help, date, text
' and RTF editors, and a grid control with its view. The constructor builds all of these through
' InitializeComponent, and Dispose tears down the designer's component container before the base
' form releases its controls.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports ObraBex
Imports LanreTo
Imports LanreTo.ClassGlobal
Imports ObneZoGen.ClassTable
Imports MidetorNGrep.C_Report_Kaufnumer
Imports MidetorVariableCore.VariableGlobal



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_KAUFNUMMER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that handler methods can bind to it with Handles
    ''' clauses. Every one of these fields stays Nothing until InitializeComponent has run.
    ''' </summary>
    Friend WithEvents rcKaufNummer As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' These bar buttons are placed into the ribbon page groups declared above.
    ''' </summary>
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcKaufNr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents uchACL As ObraBex.ucHelp
    Friend WithEvents ucdErstellung As ObraBex.ucDate
    Friend WithEvents uctErstellerName As ObraBex.ucText
    Friend WithEvents ucdBearbeitung As ObraBex.ucDate
    Friend WithEvents uctBenutzerName As ObraBex.ucText
    Friend WithEvents ucRTFBemerkung As ObraBex.ucRTF
    Friend WithEvents uchAdrKunde As ObraBex.ucHelp
    Friend WithEvents uctNrIntern As ObraBex.ucText
    Friend WithEvents uctNrWerk As ObraBex.ucText
    ''' <summary>
    ''' The grid control shows its data through gvKaufNummer as its grid view.
    ''' </summary>
    Friend WithEvents gcKaufNummer As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKaufNummer As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Form-level state. Until assigned, the Booleans are False and the String and menu helper are
    ''' Nothing, so any code reading them must allow for those defaults.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim bAusWahl As Boolean
    Dim ID_KaufNr As String
    Dim gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because it creates and wires every WithEvents control
    ''' that the form's handlers rely on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes disposing as True. components stays Nothing when
        ' the designer added no container-owned components, hence the null check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base RibbonForm then disposes its child controls and window resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
