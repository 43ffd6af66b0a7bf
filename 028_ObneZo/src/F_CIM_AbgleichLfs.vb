' Declares the controls of a DevExpress ribbon form: a grid, ribbon buttons, a check item and two
' date editors. It also holds private working state as tables, a data set, flags and a message
' dictionary. The constructor fills a read-only string collection from the localisation loader
' before it builds the controls. Dispose releases the component container when the form is
' disposed explicitly.
Imports CalbeTra
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_CIM_AbgleichLfs
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers elsewhere in the partial class attach to these controls
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents riDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents riDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleZuordnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLeerZuordnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcCIM As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCIM As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiOpenCIM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciPolter As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiAswahlData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenLieeferschein As DevExpress.XtraBars.BarButtonItem

    Private bolCheck As Boolean = False
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' These tables, like dsSource below, start as empty instances, so reading them before any load
    ''' finds zero rows instead of Nothing.
    ''' </summary>
    Private _dataSourceLFS As New DataTable
    Private _dataSourceZuorden As New DataTable
    Private dMsgList As New Dictionary(Of String, String)
    Private IDsCIM As String = ""
    Private isAutoAblegleich As Boolean = False
    Private dsSource As New DataSet

    ''' <summary>
    ''' Because it is ReadOnly, it can only be assigned in the constructor, which is where it is
    ''' loaded.
    ''' </summary>
    Private ReadOnly ColString As Collection

#Region "Konstruktor"
    ''' <summary>
    ''' The localised string collection is loaded first, and the designer controls are created
    ''' afterwards.
    ''' </summary>
    Sub New()

        ' MehrsprachenTexte übertragen
        ColString = WfpLocCore.C_Loc.LoadColString(2, "11,205,311,3658,721,2209,3592,2191,2216,3604,3605,3606,3607,3608,3609,3610,3611,3612,3613,3614,3615,3616,3617,3618,3619,3620,3621,3622,3623,3624,3625,3626,3627,3628,3629,3630,3631,3646,3647,3648,2194,3669,5100,432,434,576,527,532,533,534,535,536,539,723,912,913,910,911,1556,1557,2954,60,61,62,63,728,724,729,726,2215,2545,2546,2210,2211,487,2547,511,2142,2544,2543,5122,5123,5124,2217,2192,2219,5145,228", "")

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
#End Region

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container was created, and managed parts are released
        ' only on an explicit Dispose, not during finalisation.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, so its own resources are released whether or
        ' not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
