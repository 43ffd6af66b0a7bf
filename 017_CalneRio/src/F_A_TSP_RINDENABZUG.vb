' Declares the controls of a DevExpress ribbon form: a ribbon with action buttons (new, edit,
' save, cancel, delete), print preview, close and export buttons for several file formats, group
' panels, a help control, a grid with its view, and two SVG image collections. Two private fields
' hold a read-only flag and a C_GridView_Menu instance. The constructor creates the controls, and
' Dispose releases the designer's component container before the base form cleans up.
Imports CalbeTra
Imports LanreTo.Datenbank
Imports JaldeRio.C_Enumerations_Berechnung
Imports JaldeRio.C_Enumerations_Berechnung.Abfragearten
Imports JaldeRio.C_Enumerations_Berechnung.Datentypen
Imports JalviVia
Imports System.Windows.Forms
Imports CalbeTra.C_GlobalFunctions
Imports JalviVia.C_GridView_Menu
Imports CalbeTra.C_Enumerations_Global.MessageBoxArt

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_TSP_RINDENABZUG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods elsewhere in the partial class attach to these controls with
    ''' Handles clauses. Each field is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchBerechnungsart As ObraBex.ucHelp
    Friend WithEvents gcRindenabzug As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRindenabzug As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' These start as False and Nothing, so any code that reads them must allow for those values
    ''' until they are set.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent has to run first, so code added to this constructor belongs after it,
    ''' once the controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, for example during finalization, managed components are left
        ' alone. The Nothing check covers the case where no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released whether or
        ' not the container existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
