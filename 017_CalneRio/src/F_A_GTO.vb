' Declares the designer half of a DevExpress ribbon form that combines date and time entry, rich
' text notes, journal and area grids, ribbon actions and a GMap map control. The fields hold the
' designer-built controls plus per-instance state such as a record id, a table name, read-only and
' change flags, and a points overlay. The constructor must run InitializeComponent before any
' member touches the control fields, and Dispose releases the component container before handing
' off to the base form.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraScheduler
Imports GMap.NET.WindowsForms
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports MidetorCl = CalbeTra
Imports MidetorGIS = GalleZa.GIS
Imports MidetorGMap = ZenroRa.GMAP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, because on the finalizer
        ' path managed objects may already be collected; components stays Nothing when the
        ' designer created no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base ribbon form still releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles in this class attach to these controls
    ''' automatically; assigning a new instance to one of these fields moves those handlers to the
    ''' new control.
    ''' </summary>
    Friend WithEvents deTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents teTimeRemember As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcTimeRemember As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teTimeTo As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcTimeTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcTimeFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teTimeFrom As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents uchKatJournal As ObraBex.ucHelp
    Friend WithEvents ucrNotiz As ObraBex.ucRTF
    Friend WithEvents deFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents gcJournal As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJournalDokumente As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvJournal As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiNeuesDokument As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiErinnTermin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpKarte As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiKMLFlaeche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAlleZeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPOI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPolygon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddLine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents bbiGeoShapeImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiAddSymbol As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPicture As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sccMap As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcFlache As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFlache As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiGeoBeschreibung As DevExpress.XtraBars.BarButtonItem

    ' --- Modulweite Instanzvariablen ----
    Private IdGTO As Integer
    Private TableName As String
    Private bolReadOnly As Boolean
    Private bolChange As Boolean = False ' Wird True wenn sich Controlinhalt ändert
    ''' <summary>
    ''' Created at construction, unlike alOpenFile, ColString and ColStringGrid, which hold Nothing
    ''' until they are assigned.
    ''' </summary>
    Private alCtrl As New ArrayList
    Private alOpenFile As ArrayList
    Private ID_Journal As Integer
    ''' <summary>
    ''' As a ReadOnly field it can be set only in its declaration or in a constructor; the
    ''' parameterless constructor does not set it, so it holds Nothing.
    ''' </summary>
    Private ReadOnly oMsg As Microsoft.Office.Interop.Outlook.MailItem
    Private ColString As Collection
    Private ColStringGrid As Collection
    ''' <summary>
    ''' Field initializers run before the constructor body, so this overlay already exists when
    ''' InitializeComponent executes.
    ''' </summary>
    Private olPoints As New GMapOverlay("POINTS") ' The points overlay
    Private gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent has to come first, because every WithEvents control field is Nothing
    ''' until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
