' Declares the controls, per-form state and lifetime code of a DevExpress ribbon form built around
' a material grid and a group of input editors. The ribbon buttons cover new, edit, save, cancel
' and delete, plus print preview and several export formats. The constructor only calls
' InitializeComponent. Dispose releases the designer component container before handing over to
' the base ribbon form. The four private fields hold state that the other parts of this partial
' class share.
Imports System.ComponentModel
Imports CalbeTra
Imports ObraBex
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Mask
Imports JalviVia
Imports WfpNGgen
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_WPV_Material
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so a handler in this partial class that names it
    ''' in a Handles clause is attached and detached automatically whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents rcWPV As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbGruppen As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMaterial As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMaterial As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcME As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnCalErlos As ObraBex.ucNumber
    Friend WithEvents ucnCalVKErlos As ObraBex.ucNumber
    Friend WithEvents ucnVKPreis As ObraBex.ucNumber
    Friend WithEvents uctArtikelName As ObraBex.ucText
    Friend WithEvents ucnCalEKKosten As ObraBex.ucNumber
    Friend WithEvents ucnEKPreis As ObraBex.ucNumber
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents uchArtikel As ObraBex.ucHelp
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Private per-instance state. Until code assigns them, both flags start as False and both
    ''' identifiers as 0, so an identifier of 0 cannot be told apart from one that was never set.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private IdPlan As Integer
    Private IdMaterial As Integer
    Private bolChange As Boolean

    ''' <summary>
    ''' The control fields above have no initializers, so they stay Nothing until something assigns
    ''' them. Any code added to this constructor should therefore follow the InitializeComponent
    ''' call.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is disposed only on the explicit disposing path and
        ' only when present. Calls with disposing set to False skip it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs unconditionally and last, so the base RibbonForm releases its own resources even
        ' when the container was skipped.
        MyBase.Dispose(disposing)
    End Sub

End Class
