' Declares the designer-built half of a DevExpress ribbon form that shows rows in the grid gcMain
' (view gvMain) inside the group control gcForm. Its ribbon offers buttons for deleting, Storno,
' print preview, several export formats and closing. The constructor builds the controls through
' InitializeComponent. Dispose releases the designer's component container before the base form.
' Private fields hold the form's state, including a read-only collection filled by
' C_Loc.LoadColString.
Imports ObneZo.RalraRixUC
Imports ObneZo.MidetorControlLibUC
Imports ObneZo.RalraRixModul
Imports ObneZo.CalbeTra
Imports ObneZo.MidetorControlLibModul
Imports ObneZo.MidetorLocCore
Imports ObneZo.MidetorConst

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Rech_Delete
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The managed components are released only when disposing is True. On the finalizer path,
        ' with disposing False, other managed objects may already be collected, so they are left
        ' alone. A form with no designer components keeps components as Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, even when components is Nothing, so the form's own
        ' handles and controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiStorno As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStornoNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Until they are assigned, these fields hold their type defaults: 0, False, 0 and Nothing.
    ''' </summary>
    Private ID_RECH_KOPF As Integer
    Private bolChange As Boolean
    Private Action As Integer
    Private ParentFrm As Form

    ''' <summary>
    ''' As a field initializer, this runs inside New before InitializeComponent, so the collection
    ''' exists before any control is created. Because the field is ReadOnly, it can be set only
    ''' during construction.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "602,1472,573,576,791,1477,3841,1478,1479,1480,1486", "")

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
