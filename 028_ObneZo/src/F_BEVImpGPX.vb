' Designer-generated partial of a DevExpress ribbon form that declares its controls: a ribbon with
' print preview, export (PDF, XLSX, XLS, HTML, MHT, RTF, text), selection and close buttons, two
' submenus with three server/cache buttons, a split container holding a grid and a GMap-based map
' control, and small and large SVG image collections. The constructor fills a read-only string
' collection before building the controls, and Dispose releases the component container before the
' base form.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports MidetorAI.F_UI
Imports MidetorCommGl.C_DML
Imports MidetorCommGl.C_FctGrid
Imports MidetorCommGl.C_FctReportDx
Imports SytaZa.C_FctReportDx_Dock
Imports GalleZa.C_GMapGeoReport
Imports MidetorLocCore
Imports MidetorLocCore.C_Loc
Imports JaldeRio.C_CommGen
Imports MidetorNGrep.C_CommRep

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BEVImpGPX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handler methods attach to their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents rcBEV As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rsbGruppen As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcAbfragen As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAbfragen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents sscMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents bsiKartentyp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiAccessMode As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKarten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    ''' <summary>
    ''' GMap.NET overlay, a layer that holds markers or routes drawn on a map control.
    ''' </summary>
    Private gOverlayPoint As GMap.NET.WindowsForms.GMapOverlay

    Private ID_KOPF As Integer

    ''' <summary>
    ''' ReadOnly, so it can only be assigned in the constructor.
    ''' </summary>
    Private ReadOnly ColString As Collection


    Public Sub New()
        ' Runs before InitializeComponent, so the collection already holds its value while the
        ' designer-created controls are set up.
        ColString = LoadColString(0, "1111,1160,1240,1296", "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer, and
        ' only if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, so the base form frees its own resources even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
