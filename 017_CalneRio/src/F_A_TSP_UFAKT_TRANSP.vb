' Declares the ribbon form's controls as WithEvents fields: ribbon pages and groups, action and
' export buttons, a grid with its view, number and help inputs, and two SVG image collections. The
' constructor runs InitializeComponent, and Dispose releases the components container before
' handing off to the base form's cleanup.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_TSP_UFAKT_TRANSP
    Inherits RibbonForm

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause bound to one follows the field:
    ''' assigning a different control detaches the handlers from the old one and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents rcTabelle As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents rpgAktionen As RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As RibbonStatusBar
    Friend WithEvents bbiNeu As BarButtonItem
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiLoschen As BarButtonItem
    Friend WithEvents rpgExport As RibbonPageGroup
    Friend WithEvents rpgClose As RibbonPageGroup
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents rpExport As RibbonPage
    Friend WithEvents bbiNeuUndKopie As BarButtonItem
    Friend WithEvents rpgSpecialAktionen As RibbonPageGroup
    Friend WithEvents gcForm As GroupControl
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents uchME As ucHelp
    Friend WithEvents ucnUfakt4 As ucNumber
    Friend WithEvents ucnUfakt3 As ucNumber
    Friend WithEvents ucnUfakt2 As ucNumber
    Friend WithEvents ucnUfakt1 As ucNumber
    Friend WithEvents uchGKL As ucHelp
    Friend WithEvents uchHS As ucHelp
    Friend WithEvents uchHA As ucHelp
    Friend WithEvents ucnOrdnung As ucNumber
    Friend WithEvents gcUfakt As GridControl
    Friend WithEvents gvUfakt As GridView
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection

    Dim bolReadOnly As Boolean
    Dim lastButton As BarButtonItem

    Private gvMem As C_GridView_Menu

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is skipped when it is Nothing, and also when disposing is False, which is
        ' the finalizer path where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs after the container is released, so the base form still completes its own cleanup
        ' whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
