' A DevExpress ribbon form split across partial-class files; this part declares its ribbon
' buttons, a tab control with a head and a detail page, two custom user controls and the form's
' state fields. The constructor loads a localized string collection first and only then builds the
' controls through InitializeComponent. Dispose releases the designer's component container before
' handing off to the base form.
Imports DevExpress.Utils.Menu

Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_Annahmeschein_Vorlage
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in other parts of this class bind to these controls with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents rcAN As DevExpress.XtraBars.Ribbon.RibbonControl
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
    Friend WithEvents ofdDatei As System.Windows.Forms.OpenFileDialog
    Friend WithEvents xtcAnnahmeschein As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucControlsAN As ucBRIRIVO_ControlsAN
    Friend WithEvents ucControlsDetail As ucBRIRIVO_ControlsANDetail
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' These state fields are not set in this part, so they start at their defaults: False, 0 and
    ''' False.
    ''' </summary>
    Private bolReadonly As Boolean
    Private IdAnnahmeschein As Integer
    Private bolChange As Boolean
    ''' <summary>
    ''' Being ReadOnly, this collection can be assigned only in the constructor.
    ''' </summary>
    Private ReadOnly ColString As Collection

    Public Sub New()
        ' Assigned before InitializeComponent, so the collection already exists when any code run
        ' during control setup reads it.
        ColString = WfpLocCore.C_Loc.LoadColString(0, "192, 344, 823, 824, 951, 997, 1419, 1668, 1684, 1695, 1699, 1700, 2249, 2250", "")
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container-owned components were created; when disposing
        ' is False, no managed objects are touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
