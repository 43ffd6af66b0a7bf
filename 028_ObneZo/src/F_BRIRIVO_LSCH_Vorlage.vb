' Designer half of a DevExpress ribbon form: it declares a ribbon with action groups and buttons,
' a status bar, a file-open dialog, a tab control with three tab pages hosting three custom user
' controls, and small and large SVG image collections. Two localized string collections are loaded
' from C_Loc while each instance is built, before InitializeComponent runs. Dispose releases the
' component container and then hands off to the ribbon form base.
Imports WfpLocCore
Imports enuLanguage = WfpLocCore.C_LocColString

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_LSCH_Vorlage
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents rcLieferschein As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ofdDatei As OpenFileDialog
    Friend WithEvents xtcKopf As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucControlsLSCH As ucBRIRIVO_ControlsLSCH
    Friend WithEvents ucControlsDetail As ucBRIRIVO_ControlsLSCHDetail
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents xtpFreidaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucControlsFrei As ucBRIRIVO_ControlsLSCHFrei

    Private bolReadonly As Boolean
    Private IdLieferschein As Integer
    Private bolChange As Boolean
    ''' <summary>
    ''' VB runs field initializers right after MyBase.New() and before InitializeComponent, so this
    ''' lookup happens once per form instance. The keys go in as one comma-separated string.
    ''' ReadOnly fixes only the reference, not the collection's contents.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(enuLanguage.Form, "192, 344, 823, 824, 951, 997, 1419, 1668, 1684, 1695, 1699, 1700, 2249, 2250", "")
    ''' <summary>
    ''' Same loading pattern as ColString, but with the Grid category and a longer key list.
    ''' </summary>
    Private ReadOnly ColStringGrid As Collection = C_Loc.LoadColString(enuLanguage.Grid, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112", "")

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True). On the finalizer
        ' path they are left alone, and the Nothing check covers a form with no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, so the base form always cleans up its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
