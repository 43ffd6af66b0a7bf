' Declares the designer-created parts of a DevExpress ribbon form: a ribbon with pages, groups and
' button items, a status bar, group controls, a grid with its view, project-specific input
' controls and two SVG image collections. Because the controls are WithEvents fields, handlers
' elsewhere in the partial class can attach with Handles clauses. The constructor must run
' InitializeComponent before any of these fields is used. Dispose releases the components
' container and then the base form.
Imports DevExpress.XtraBars

''' <summary>
''' F_A_T_GMAP.vb
''' benutzerdefinierte Tabelle Google-Map OBJAKT
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_GMAP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by Windows-Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves any Handles-bound handlers to that
    ''' instance automatically.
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
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchMapProvider As ObraBex.ucHelp
    Friend WithEvents gcMap As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMap As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucrServerUrl As ObraBex.ucRTF
    Friend WithEvents uctServerLetter As ObraBex.ucText
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uccStandard As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean ' Form nur zum Lesen @20170807_0900

    ''' <summary>
    ''' Nothing until some code assigns a button to it.
    ''' </summary>
    Private lastButton As BarButtonItem

    ''' <summary>
    ''' Starts as Nothing rather than an empty string, so readers must allow for that until it is
    ''' assigned.
    ''' </summary>
    Private mapTYP As String
    ''' <summary>
    ''' Starts at zero and bolChange starts False until set.
    ''' </summary>
    Private maxMapCnt As Integer
    Private bolChange As Boolean

    Private gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' Initialisierung Formular
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Release the used components
    ''' </summary>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed components are left
        ' alone. The null check covers forms whose designer code never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, so the RibbonForm still releases its own handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
