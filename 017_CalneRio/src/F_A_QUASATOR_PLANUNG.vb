' Declares the controls of a DevExpress ribbon form: a GMap map control inside a split container,
' ribbon pages and groups, map and access-mode buttons, and SVG image collections. It also holds
' the form's private state fields. Field initializers run before the constructor body, so the map
' overlay and the skin exist before InitializeComponent builds the controls. Dispose releases the
' designer's component container and then hands off to the base form.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraScheduler
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers

Imports System.Xml.XPath
Imports DevExpress.XtraRichEdit
Imports CalbeTra.C_Extensions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bbiAddPolygon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddLine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShowPolygon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gmcGMap As GMap.NET.WindowsForms.GMapControl
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKarten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiKartentyp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiAccessMode As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCenterPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZoomIn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZoomOut As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    Private bAusWahl As Boolean
    Private IdT_Quasator As String
    Private IdGeoPosition As String
    Private bolHelp As Boolean
    Private IdAdr As String
    Private ColString As Collection

    Private alDelMapObj As ArrayList

    ''' <summary>
    ''' Created once for each form instance during field initialization, with the fixed name
    ''' QUASATORE.
    ''' </summary>
    Private gOverlay As GMapOverlay = New GMapOverlay("QUASATORE")
    Private CurrentMarker As GMapMarker
    Private IsDraggingMarker As Boolean

    ''' <summary>
    ''' Holds the skin of the default look and feel as it stood when the form instance was
    ''' constructed.
    ''' </summary>
    Dim currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    Private gvMem As JalviVia.C_GridView_Menu

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only during explicit disposal (disposing True). A finalizer
        ' call skips it, and the Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs on both paths, whether or not the container was disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
