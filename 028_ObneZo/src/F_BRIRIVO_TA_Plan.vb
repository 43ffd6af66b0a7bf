' Declares the controls of a ribbon form: ribbon pages and groups, edit, save, cancel and close
' buttons, date-range editors, assistant buttons and a banded plan grid, together with the form's
' own state fields. The constructor fills a string collection first and only then builds the
' controls. Dispose releases the component container before handing over to the base form. Because
' the control fields are WithEvents, handlers can be bound to them with Handles clauses.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

''' <summary>
''' Transporteinsatzplaner
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_TA_Plan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents rpgAktionen As RibbonPageGroup
    Friend WithEvents RibbonStatusBar As RibbonStatusBar
    Friend WithEvents rpgClose As RibbonPageGroup
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bgcPlan As DevExpress.XtraGrid.GridControl
    Friend WithEvents bgvPlan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents bbiTAAssistent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiTransportmittel As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bciMonat As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents beiVertragDatumVon As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents beiVertragDatumBis As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents rpgPlan As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents beiPlanDateVon As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riPlanDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents bbiAutoAssistent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiANAssistent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiDatumInterval As DevExpress.XtraBars.BarSubItem
    Friend WithEvents beiPlanDateBis As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riPlanDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' bolLoad starts as True, while bolRun and bolReadOnly start as False, the Boolean default.
    ''' </summary>
    Private bolRun As Boolean, bolLoad As Boolean = True, bolReadOnly As Boolean
    Private AssistentFrom As String

    ''' <summary>
    ''' ReadOnly fixes only the dictionary reference, so entries can still be added and removed.
    ''' </summary>
    Private ReadOnly dMsgList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Initialised to 5, and being ReadOnly it can be reassigned only inside a constructor.
    ''' </summary>
    Private ReadOnly intLieferInterval As Integer = 5
    ''' <summary>
    ''' Unlike dMsgList this field is not ReadOnly, so the whole dictionary can be replaced at run
    ''' time.
    ''' </summary>
    Private dTransport As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Being ReadOnly, this field can only be assigned in New, which happens below.
    ''' </summary>
    Private ReadOnly ColString As Collection

    Public Sub New()

        ' This runs before InitializeComponent, so the collection is already set when the controls
        ' are created; the second argument is one comma-separated list of numeric keys, some with
        ' a space after the comma.
        ColString = WfpLocCore.C_Loc.LoadColString(2,
                                        "6,157,205,223,311,214,215,222,254,573,576,857,997,1277,1460,2192,2194,2213,487,495,2200, 2211,2199,2201,2205,2209,2206,2207,2179,2264,2197,2196,2198,2252,2203,2202,2204,2229,2230, 2191,2270,2243,2287,2316,2317, 413,327,295,2463,344,763,786,2470,2464,2465,2224,2468,2469,2471,2009,2466,2467, 768,767,1007,1006,1004,3364,3680,3681,3679,782,4285", "")
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the container is left untouched, and a container of Nothing is
        ' skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs on both paths, always after the components have been released.
        MyBase.Dispose(disposing)
    End Sub

End Class
