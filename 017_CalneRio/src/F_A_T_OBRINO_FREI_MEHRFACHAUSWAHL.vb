' Declares the controls of a DevExpress ribbon form: a ribbon with action, export and close
' groups, a data grid with its view, and ObraBex entry controls, plus form-level flags for change
' tracking and read-only mode. The constructor builds the control tree through
' InitializeComponent, and Dispose releases the components container before the base form's
' disposal.
Imports DevExpress.XtraEditors.Filtering.Templates
Imports System.Runtime.Intrinsics.X86
Imports ObraBex.ucCheckbox

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_OBRINO_FREI_MEHRFACHAUSWAHL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, so assigning a new instance to a
    ''' field moves its handlers to that instance.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbTbl As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents uchMassnahmenart As ObraBex.ucHelp
    Friend WithEvents uctTabelleLang As ObraBex.ucRTF
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Shared by the form's handlers as form-level state; like every Boolean field it starts as
    ''' False.
    ''' </summary>
    Private isChange As Boolean
    'true = ReadOnly
    Private isReadOnly As Boolean

    ''' <summary>
    ''' gvMem stays Nothing until assigned, and IdMassnahmeTyp starts at 0.
    ''' </summary>
    Private gvMem As JalviVia.C_GridView_Menu
    Private IdMassnahmeTyp As Integer

    ''' <summary>
    ''' InitializeComponent has to run before any control field is used, because until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization and managed objects must not
        ' be touched. components can be Nothing if no designer component was added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, so the form's window handle and child controls are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
