' Holds the designer-side half of a ribbon map window: the ribbon page, groups, buttons,
' sub-menus, a popup menu, status bar, SVG image collections and a map user control, all declared
' WithEvents so the class can bind handlers to them with Handles. It also keeps the form's working
' state: three named GMap overlays created once per instance, a current marker with a drag flag,
' routing start and end coordinates, a current route, and latitude and longitude strings. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports CalbeTra
Imports MidetorCommFrmCore
Imports LanreToFrm
Imports GMap.NET.WindowsForms
Imports DevExpress.Utils
Imports GMap.NET

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_GMap
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMap As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbGMap As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKoorUbernehme As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiKartentyp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents pmMapType As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiAccessMode As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents rpgRouting As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiStartPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEndPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShowRoad As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClearRoute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrefetch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClearCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgCache As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiZwischenablage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents bciPOIMoveMode As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Variable"

    Private MyOverlay As GMapOverlay
    Private CurrentMarker As GMapMarker
    Private IsDraggingMarker As Boolean
    Private return_GeoLatit As String
    Private return_GeoLongit As String
    ''' <summary>
    ''' Only bolLoad is initialised to True; bolChange is set False explicitly and bolReadOnly takes
    ''' the Boolean default of False.
    ''' </summary>
    Private bolChange As Boolean = False
    Public MapType As String

    Private Colstring As Collection
    ''' <summary>
    ''' PointLatLng is a structure, so startPoint and endPoint hold zero latitude and longitude
    ''' until they are assigned.
    ''' </summary>
    Private startPoint As GMap.NET.PointLatLng

    Private endPoint As GMap.NET.PointLatLng

    ''' <summary>
    ''' ReadOnly fixes which overlay object each field refers to after construction, while the
    ''' markers or routes inside it can still change.
    ''' </summary>
    Private ReadOnly RoadMark As GMapOverlay = New GMapOverlay("RoadMark")
    Private ReadOnly FixMark As GMapOverlay = New GMapOverlay("FixMark")
    Private ReadOnly routes As GMapOverlay = New GMapOverlay("routes")

    Private bolLoad As Boolean = True
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' Stays Nothing until a route object is assigned.
    ''' </summary>
    Private currentRoute As GMapRoute = Nothing

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because it creates every WithEvents control that later
    ''' code uses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; the Nothing check covers a form
        ' whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
