' Declares a ribbon form for evaluating an assortment: ribbon buttons for create, edit, save,
' cancel, delete, print preview, several export formats and close; a grid with its view; and
' number, help and rich-text input controls grouped in panels. Every control field is WithEvents,
' so handlers can attach through Handles clauses. Four private fields hold form state: two Boolean
' flags and two integer ids.
Imports DevExpress.XtraPrinting
Imports CalbeTra

''' <summary>
''' WPV Sortimentsobjekt zur Auswertung des Sortimentes
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_WPV_Sortiment
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ribbon control holds the main and export pages, whose page groups carry the bar button
    ''' items declared below.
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
    ''' <summary>
    ''' The grid control shows its data through the gvSort grid view, so row and column settings
    ''' belong on the view.
    ''' </summary>
    Friend WithEvents gcSort As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSort As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Input controls from the ObraBex library: numeric fields, help lookups and a rich-text remark
    ''' field.
    ''' </summary>
    Friend WithEvents ucnCalErlos As ObraBex.ucNumber
    Friend WithEvents ucnDErlos As ObraBex.ucNumber
    Friend WithEvents ucnDM As ObraBex.ucNumber
    Friend WithEvents ucnDmZopf As ObraBex.ucNumber
    Friend WithEvents ucnLangeZugabe As ObraBex.ucNumber
    Friend WithEvents ucnLange As ObraBex.ucNumber
    Friend WithEvents uchGklGr As ObraBex.ucHelp
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents uchHsGr As ObraBex.ucHelp
    Friend WithEvents uchHaGr As ObraBex.ucHelp
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    ''' <summary>
    ''' Two SVG image collections, one with small and one with large images.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Dim fields in a class are Private and start as False or 0 until code sets them.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim IdPlan As Integer
    Dim IdSort As Integer
    Dim bolChange As Boolean

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent has built them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Für die Form ist der Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, where disposing is True, and
        ' only if the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the RibbonForm releases its own resources as well.
        MyBase.Dispose(disposing)
    End Sub
End Class
