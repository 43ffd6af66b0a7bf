' Declares the controls of a DevExpress ribbon form. The ribbon holds an action group, an export
' page with one button per file format, and print-preview and close buttons. Two group controls
' hold ObraBex input editors and the grid gcKostenart. The constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_TRANSPORTMITTEL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, Handles clauses in the class can bind to their
    ''' events, and assigning a new object to a field moves those handlers to it.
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
    ''' <summary>
    ''' Seven export buttons, one per format, sit beside the general bbiExport item.
    ''' </summary>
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
    ''' <summary>
    ''' Custom editors from the ObraBex library: help lookups, numbers, text and checkboxes.
    ''' </summary>
    Friend WithEvents uchGruppe As ObraBex.ucHelp
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' gvKostenart is the view that shows the rows of the grid gcKostenart.
    ''' </summary>
    Friend WithEvents gcKostenart As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKostenart As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection
    Friend WithEvents uccLKW As ObraBex.ucCheckbox
    Friend WithEvents uchGruppe3 As ObraBex.ucHelp
    Friend WithEvents uchGruppe2 As ObraBex.ucHelp

    ''' <summary>
    ''' As a Boolean field it starts as False until code in the class sets it.
    ''' </summary>
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so this field is not visible outside the form.
    ''' </summary>
    Dim gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents fields above are Nothing until it
    ''' creates the controls.
    ''' </summary>
    Public Sub New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only released on an explicit Dispose, not during finalization, and only
        ' if the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are freed even when there
        ' is no container.
        MyBase.Dispose(disposing)
    End Sub

End Class
