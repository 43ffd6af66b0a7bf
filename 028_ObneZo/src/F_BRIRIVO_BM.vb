' Holds part of a DevExpress ribbon form: the designer-attributed class with the WithEvents fields
' for its ribbon buttons, tab pages, grid, map and user controls, plus private state flags and a
' localized string collection. The constructor runs InitializeComponent. Dispose releases the
' components container and then hands off to the base form.
Imports DevExpress.XtraEditors
Imports CalbeTra.C_OL
Imports ValvaLia.C_Ctrl
Imports GMap.NET.MapProviders
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports DevExpress.XtraBars
Imports ZenroRa.cGlobalPointExtensions
Imports LanreTo.C_Tel
Imports LanreTo.C_Shellwaitforexit
Imports CalbeTra.C_Io

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the partial class attach to these controls' events, and
    ''' assigning a new instance moves the handlers with it.
    ''' </summary>
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ucLogistikStatus As ucBRIRIVO_GridStatus
    Friend WithEvents ucControlsBM As ucBRIRIVO_ControlsBM
    Friend WithEvents bbiCreateVorlage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSollmengeLieferKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpFreidaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucControlsFrei As ucBRIRIVO_ControlsBMFrei
    Friend WithEvents sccTA As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcTransport As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTransport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucMapTA As ZenroRa.ucGMap
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgEUDR As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucEudrData As CalneRio.ucEUDRGrid
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucZert As ucBRIRIVO_ControlsZert
    Friend WithEvents xtpUnterschrift As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucUnterschrift As ucBRIRIVO_Signature
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem

#Region "----------- Globale Variablen -----------"

    ''' <summary>
    ''' GMap overlay reference; it is Nothing until assigned.
    ''' </summary>
    Private goLogistik As GMap.NET.WindowsForms.GMapOverlay

    ''' <summary>
    ''' The Boolean flags start as False and the Integer field as 0 until code sets them.
    ''' </summary>
    Private bolReadonly As Boolean

    Private ID_BereitsMeldung As Integer
    Private bolChange As Boolean
    Private bolLoad As Boolean
    ''' <summary>
    ''' The explicit False matches the Boolean default.
    ''' </summary>
    Private bolModal As Boolean = False
    ''' <summary>
    ''' Because the field is ReadOnly, it is set once per instance by this initializer. The numbers
    ''' are joined into a single comma-separated string, and 0 and an empty string are passed as the
    ''' other arguments.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0,
    "344,823,824,951,1668,1684,1688,1695,1699,1700,192,1419,2249,2250," &
    "2178,91,2192,2193,2206,2207,2270,2194,2231,2196,2197,2142,2195,3365,2200," &
    "2198,2201,2202,2203,2204,2199,2205,2644,2643,2642,2703,2209,2208,2213,2210," &
    "2212,511,487,495,2211,2214,3000,3001,3369,2093,3363,3371,3361,3362,3358,567," &
    "4311,4312,4313,4314,4315,4316,4317,4318,4319,4320,4306,4307,4308,4309,4310," &
    "4321,4322,4323,4324,4325", ""
    )

#End Region

    ''' <summary>
    ''' Field initializers such as ColString run after the base constructor and before
    ''' InitializeComponent in this body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True. The Nothing check covers a
        ' form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose is reached on both paths, so the RibbonForm can release its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
