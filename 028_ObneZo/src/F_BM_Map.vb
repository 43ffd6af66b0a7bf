' Declares the designer-held part of a DevExpress ribbon form that combines a map control with
' grids, a tab control and an image preview, plus ribbon buttons for image, export and map-object
' actions. Each control sits in a WithEvents field, so handlers elsewhere in the class can attach
' to it with Handles clauses. Dispose releases the designer's component container before the base
' form cleans up. The private fields at the end hold state for the rest of the class: a header id,
' a list of overview images, flags, and a marker reference with a dragging flag.
Imports ZenroRa
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips
Imports GMap.NET.MapProviders.GoogleMapProvider
Imports GMap.NET
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Emf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BM_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on a managed dispose call and only when it exists. When
        ' disposing is False, during finalization, the managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMap As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSaveImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents peImgPreview As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents gcItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcImgPreview As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcData As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpOverview As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiNewImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcOverview As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvOverview As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents sscGrid As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents bbiExportMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZwischenablage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPOI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddLine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiGeoObjLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btsHidePolterInfo As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region " ***** P r o p e r t i e s *** "

    Private IdBM_Kopf As Integer

    ''' <summary>
    ''' This is declared but not created here, so it holds Nothing until the class assigns a list.
    ''' </summary>
    Private lOverviewImages As List(Of C_GMapImages)

    ''' <summary>
    ''' Because it is ReadOnly, only a constructor of this class can set it; otherwise it stays
    ''' False.
    ''' </summary>
    Private ReadOnly bolRunAsAistent As Boolean
    Private bolChange As Boolean
    Private _startOverview As Boolean
    ''' <summary>
    ''' CurrentMarker starts as Nothing and IsDraggingMarker as False, which are the language
    ''' defaults, until code elsewhere in the class sets them.
    ''' </summary>
    Private CurrentMarker As GMapMarker
    Private IsDraggingMarker As Boolean
#End Region

End Class
