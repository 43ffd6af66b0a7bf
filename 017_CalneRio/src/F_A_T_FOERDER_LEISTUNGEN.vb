' Declares the controls of a ribbon form that shows data in a grid beside a set of input fields.
' Ribbon buttons create, edit, save, cancel and delete, and a separate export page offers print
' preview and several file formats. Declaring each control WithEvents lets handler methods attach
' to its events with Handles clauses. Three private fields hold the form's state, the constructor
' builds the controls, and Dispose releases the designer's component container.
Imports System.ComponentModel
Imports DevExpress.Utils.Gesture
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid
Imports CalbeTra
Imports JalviVia.C_Formulare
Imports ValvaLia
Imports ObraBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_FOERDER_LEISTUNGEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Ribbon control, pages, page groups and status bar that make up the form's menu area.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    ''' <summary>
    ''' Buttons for the record actions, plus close, print preview and the export entry point.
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
    ''' One button per export format: HTML, XLSX, PDF, text, XLS, RTF and MHT.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    ''' <summary>
    ''' Two group controls that frame areas of the form.
    ''' </summary>
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Input controls from ObraBex: checkboxes, number, text, rich-text and help fields.
    ''' </summary>
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleLang As ObraBex.ucText
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' Grid control and its grid view that display the rows.
    ''' </summary>
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents ucrBeschreibung As ObraBex.ucRTF
    Friend WithEvents uccZusammenschluss As ObraBex.ucCheckbox
    Friend WithEvents uchFoerLeistungbereich As ObraBex.ucHelp
    Friend WithEvents ucnStunden As ObraBex.ucNumber
    Friend WithEvents uccWaldbesitzer As ObraBex.ucCheckbox
    ''' <summary>
    ''' Two SVG image collections, one for small images and one for large images.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Members"
    ''' <summary>
    ''' Form state flags. bolChange is set to False explicitly, and bolReadOnly also starts as False
    ''' because that is the Boolean default.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private bolChange As Boolean = False
    ''' <summary>
    ''' Holds a JalviVia.C_GridView_Menu instance and stays Nothing until something assigns it.
    ''' </summary>
    Private gvMem As JalviVia.C_GridView_Menu
#End Region

    ''' <summary>
    ''' Runs InitializeComponent so the controls declared above exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the container only on an explicit Dispose call (disposing is True) and only if
        ' it was created, because managed objects must not be touched during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base RibbonForm dispose runs in both cases, so its own resources are still released.
        MyBase.Dispose(disposing)
    End Sub
End Class
