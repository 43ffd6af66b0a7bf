' Designer-managed half of a ribbon form: it disposes the component container and declares the
' ribbon, tab pages, two grid user controls and image collections, along with private state fields
' and a localized string collection. A new instance first fills lData and ColString through the
' field initializers, then the constructor runs InitializeComponent, which creates and wires the
' declared controls.
Imports ObneZo.MidetorComm
Imports ObneZo.MidetorComm.Library
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_TA_PlanAssitant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal (disposing True), and only
        ' when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not components exists, so the ribbon form still releases
        ' its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the form's other partial parts bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents riDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents riDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents bbiSpeichernSenden As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucTa As ucGridTaAssitent
    Friend WithEvents bciCopyOnlyNullValue As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiCopyRow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtcAssistant As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpTO As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDC As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDC As ucGridDCAssitent
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Starts True, so the form begins in its loading state.
    ''' </summary>
    Private bolLoad As Boolean = True

    Private bolRun As Boolean
    Private bolReadOnly As Boolean
    Private AssistentFrom As String
    Private AssistentType As String
    Private Id_TransportMittel As Integer

    ''' <summary>
    ''' Each form instance starts with an empty list, so it is never Nothing.
    ''' </summary>
    Private lData As New List(Of BririvoAssistentData)

    ''' <summary>
    ''' This ReadOnly initializer runs when the instance is created, before the constructor body;
    ''' the ids go in as one comma-separated string, some with a space after the comma.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "6,157,205,223,311,214,215,222,254,573,576,857,997,1277,1460,2192,2194,2213,487,495,2200, 2211,2199,2201,2205,2209,2206,2207,2179,2264,2197,2196,2198,2252,2203,2202,2204,2229,2230, 2191,2270,2243,2287", "")

    ''' <summary>
    ''' Without InitializeComponent, every WithEvents control field would stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
