' Designer-side part of a ribbon form that sets a map control beside a grid view. It declares
' ribbon buttons for closing the form and for switching on, clearing and trimming a selection,
' plus two map overlays and fields for per-form state. Only the constructor and Dispose run logic
' here.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports JalviVia.C_CommGlDxComp
Imports CalbeTra
Imports CalbeTra.C_CommGlComp
Imports System.ComponentModel
Imports ObraBex
Imports GalleZa
Imports ZenroRa
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports GalleZa.C_Geo
Imports DevExpress.XtraTreeList
Imports JalviVia
Imports GMap.NET.MapProviders
Imports CalbeTra.C_CommGlReport
Imports JaldeRio
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_GMapGridView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls' events.
    ''' </summary>
    Friend WithEvents rcMap As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiSelectionFilter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSelektion As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSelectionActive As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteLastPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelectionClear As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Each form instance gets its own two overlays, named "POI" and "FILTER"; creating them does
    ''' not place them on any map.
    ''' </summary>
    Dim olPOI As New GMapOverlay("POI")
    Dim olFilter As New GMapOverlay("FILTER")

    Dim nodeTag As String

    Dim columnID As String = ""
    Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private bolHandelAction As Boolean = True
    ''' <summary>
    ''' Starts as an empty list for each instance, so it is never Nothing after construction.
    ''' </summary>
    Private lFilterPoiIds As New List(Of Integer)

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is loaded before
    ''' InitializeComponent. ReadOnly stops the reference from being replaced after construction.
    ''' </summary>
    Private ReadOnly ColString As Collection = LoadColString(0, "205,311,1111,1160,1240,1296,2046,2010", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer
        ' path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called, so the base form's cleanup runs on both paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
