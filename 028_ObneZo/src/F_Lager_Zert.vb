' Declares the designer-managed half of a ribbon form: its ribbon pages and groups, button items,
' group panels, grid, number and help input controls, and SVG image collections, plus private
' state fields for the current record. The constructor fills the read-only column-caption
' collection before InitializeComponent runs, so ColString is already populated during control
' setup. Dispose releases the designer's component container and then hands off to the base form.
Imports ObraBex
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Lager_Zert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields let handler methods bind through Handles clauses, and assigning a
    ''' new instance to one of these fields moves those bindings to the new object.
    ''' </summary>
    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcData As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiHABauswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucnProzent As ucNumber
    Friend WithEvents uchZert As ucHelp
    Friend WithEvents ucnSummeKM As ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Globale Variablen"
    ''' <summary>Readonly Status - Nur Anzeigen</summary>
    Private bolReadOnly As Boolean

    ''' <summary>Datenbanktabelle</summary>
    Private tbl As String

    ''' <summary>ID_Main des aktuellen Datensatzes</summary>
    Private ID_Main As Integer

    ''' <summary>Flag, ob Datensatz verändert wurde</summary>
    Private bolChange As Boolean = False

    ''' <summary>Spracheinträge für Spaltenüberschriften</summary>
    Private ReadOnly ColString As Collection
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    Public Sub New()

        ' ColString is ReadOnly, so it can only be assigned in this constructor. It is set before
        ' InitializeComponent so that it is already filled while the controls are being set up.
        ' The numeric list and the empty string are passed to LoadColString unchanged.
        ColString = C_Loc.LoadColString(2, "33,34,1877,196,197,165,1969", "")

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
#End Region

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no container-owned components, so
        ' this check prevents a null dereference. It only runs on an explicit Dispose; when
        ' disposing is False, as from a finalizer, it is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own window and controls are still
        ' released.
        MyBase.Dispose(disposing)
    End Sub

End Class
