' Declares the designer-managed part of a DevExpress ribbon form that holds a ribbon with button
' groups, a date editor with two buttons, an accordion, a tile-view grid, a rich text control and
' group panels, all wired with WithEvents. Alongside the controls it keeps the form's working
' state: a loading flag, a manager object, a drag start point, two lists of PlanItem, two
' DataTables and a current and original weekly remark text. The constructor builds the controls,
' and Dispose frees the components container before base cleanup.
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports Markdig
Imports System.Security.Cryptography
Imports System.Windows
Imports CalbeTra
Imports CalbeTra.C_CommGl
Imports ValvaLia
Imports ObraBex
Imports GalleZa.MidetorGeoPar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Terminplan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Die Komponenten-Designerklasse ist für den Komponenten-Designer erforderlich.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTermin As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents RepositoryItemDuration1 As DevExpress.XtraScheduler.UI.RepositoryItemDuration
    Friend WithEvents rpMainMenu As DevExpress.XtraScheduler.UI.HomeRibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCollapseExpand As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcDatumFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkungWeek As ObraBex.ucRTF
    Friend WithEvents gcDateFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dePlanWeek As DevExpress.XtraEditors.DateEdit
    Friend WithEvents sbNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcAdr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents acData As DevExpress.XtraBars.Navigation.AccordionControl
    Friend WithEvents gcAuftrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcDataAuftrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents tileViewAuftrag As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents lcFilterCaption As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Set to True before InitializeComponent runs, because VB field initializers execute ahead of
    ''' the rest of the constructor body.
    ''' </summary>
    Private isLoading As Boolean = True
    Private manager As C_TerminPlanMannager
    ''' <summary>
    ''' Being a Point structure, it holds (0,0) until assigned.
    ''' </summary>
    Private _dragStartPoint As System.Drawing.Point

    ''' <summary>
    ''' Despite the dt prefix, this is a list of PlanItem rather than a DataTable, and it is created
    ''' here so it is not Nothing when the form starts.
    ''' </summary>
    Private dtPlanItems As New List(Of PlanItem)

    Private dtAuftrag As New List(Of PlanItem)

    ''' <summary>
    ''' Both tables start empty, with no columns and no rows.
    ''' </summary>
    Private dtAdr As New DataTable
    Private dtDays As New DataTable

    ''' <summary>
    ''' Both remark strings start empty, so comparing them reports no change until one is assigned.
    ''' </summary>
    Private weekBemerkung As String = ""
    Private weekBemerkungOriginal As String = ""  'für Abfrage Änderung

    ''' <summary>
    ''' The field initializers above have already run when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True, so on the finalizer path the
        ' managed objects are left alone; the base call runs in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
