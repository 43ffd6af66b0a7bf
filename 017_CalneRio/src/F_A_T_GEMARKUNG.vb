' Declares the designer side of a DevExpress ribbon form that combines number and text inputs, an
' address grid, a split layout and a GMap.NET map, with ribbon buttons for map and export actions.
' VB runs the field initializers before the constructor body, so per-form state such as the
' access-list id and the map overlay exists before InitializeComponent builds the controls.
' Dispose releases the component container and then hands off to the base form.
Imports DevExpress.XtraPdfViewer.Forms
Imports DevExpress.XtraExport.Helpers
Imports CalneRio.RMetaInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles-clause event handlers are rewired whenever
    ''' a new control is assigned to one of them; Friend keeps them reachable from the rest of the
    ''' assembly.
    ''' </summary>
    Friend WithEvents bbiQGISFlaeche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVermessungsamt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucnNenner As ObraBex.ucNumber
    Friend WithEvents ucnZaehler As ObraBex.ucNumber
    Friend WithEvents uctGemarkungKnzhl As ObraBex.ucText
    Friend WithEvents uctGemeindeSchls As ObraBex.ucText
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiKMLFlaeche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bbiFlaecheDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAlleZeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPOI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPolygon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddLine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents tgsShowMap As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents gcWalbesitzer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcAdrWB As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAdrWB As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvGemarkungWB As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucnFlur As ObraBex.ucNumber
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiGeoShapeImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem

    ''' <summary>
    ''' Read from the shared data once, when this form instance is constructed; being an Integer,
    ''' the value is copied, so a later change to the shared value does not reach an open form.
    ''' </summary>
    Private IdACL As Integer = LanviVo.C_SharedData.ID_ACL
    Private bolReadOnly As Boolean = False
    Private bAusWahl As Boolean = False
    Private IdTGemarkung As String = ""

    Private bolHelp As Boolean = False

    Private IdAdr As String = ""
    Private Form As String = ""

    Private IdGeoPosition As String = ""

    ''' <summary>
    ''' These three are declared without New, so they hold Nothing until something assigns them.
    ''' </summary>
    Private ColString As Microsoft.VisualBasic.Collection
    Private alDelMapObj As ArrayList
    Private dtGemWaldbesizter As DataTable

    '--- Karte
    Private gOverlay As New GMap.NET.WindowsForms.GMapOverlay("GEMARKUNGEN")
    ''' <summary>
    ''' IsDraggingMarker starts as False, so no marker drag is in progress when the form opens.
    ''' </summary>
    Private CurrentMarker As GMap.NET.WindowsForms.GMapMarker
    Private IsDraggingMarker As Boolean
    Private LastFilter As String = ""

    Private gvMem As JalviVia.C_GridView_Menu

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so the check avoids a null reference; managed parts are
        ' released only when disposing is True, not on a finalizer call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths, whatever disposing is, so its window handle and
        ' child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
