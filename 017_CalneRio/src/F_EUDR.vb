' Declares the designer half of a ribbon-based form: its grid generators, tab pages, a producer
' grid, a map control, and ribbon buttons and groups, plus a few per-form state fields. The
' constructor builds the control tree through InitializeComponent. Dispose releases the designer
' component container before handing off to the base form. The state fields and the localized
' string collection are set up in field initializers, so they already exist when
' InitializeComponent runs.
Imports DevExpress.DataAccess.Sql
Imports DevExpress.RichEdit.Import.OpenXml
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraTreeList.Columns
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips
Imports System.ComponentModel.DataAnnotations
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToggleButton
Imports CalbeTra.C_Command
Imports JalviVia.C_ActiveWinColor
Imports JalviVia.C_MyDBGridDxFunctions
Imports JalviVia.C_BackgroundWorker
Imports JalviVia.C_Dlg
Imports JalviVia.C_DockPanelItem
Imports JalviVia.C_MyDBGridDxProperty
Imports JalviVia.C_MyGridDxFunctions
Imports JalviVia.C_MyGridDxProperty
Imports JalviVia.C_MyTileNavPane
Imports JalviVia.C_Reporting
Imports JalviVia.C_ReportLayout
Imports JalviVia.C_Reports
Imports JalviVia.C_RichtextBox
Imports JalviVia.C_Schedular
Imports MidetorLocCore.C_Loc
Imports MidetorNGgen.C_CommVB
Imports MidetorNGgen.C_EUDR
Imports JaldeRio.C_CommVB_DX
Imports JaldeRio.C_EUDR_comm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_EUDR
    Inherits RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, when disposing is
        ' True, and not on the finalizer path; components stays Nothing if no designer component
        ' was ever added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last, so child components are released before the form's own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents ucDataBririvoAN As ucGridGenerator
    Friend WithEvents ucDataHab As ucGridGenerator
    Friend WithEvents xtpMap As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccMap As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcProducent As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvProducent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents bbiAddPOI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddPolygon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEudrServiceSubmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEudrServiceGetInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEudrServiceGetStatment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEudrService As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents xtpAuftrag As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDataAuftrag As ucGridGenerator
    Friend WithEvents xtpCIM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDataCIM As ucGridGenerator
    Friend WithEvents rpgDruck As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiReportPreview As DevExpress.XtraBars.BarButtonItem

    Dim IdKopf As Integer = 0

    Private isChange As Boolean = False
    ''' <summary>
    ''' The overlay is created with the form instance under the fixed name "POI", separate from the
    ''' map control it is meant to be shown on.
    ''' </summary>
    Dim olPOI As New GMap.NET.WindowsForms.GMapOverlay("POI")
    Dim bolReadOnly As Boolean = False
    Dim mapData As DataTable
    Dim isNewMode As Boolean

    ''' <summary>
    ''' Runs once per form instance as a field initializer, loading ten localized strings by id
    ''' before the constructor body executes.
    ''' </summary>
    Dim ColString As Collection = C_Loc.LoadColString(0, "4618,4455,4619,4620,4997,4621,4622,4623,4624,1419", "")

    ''' <summary>
    ''' VB runs the field initializers above before this body, so InitializeComponent can already
    ''' rely on them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
