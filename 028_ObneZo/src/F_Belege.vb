' Declares a DevExpress ribbon form's designer controls (tabs, grids, picture and check editors,
' ribbon buttons, help editors), its editing-state fields, and its construction and disposal. The
' constructor builds the controls, and Dispose releases the designer container before deferring to
' the base form.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Model
Imports Markdig
Imports Microsoft.Win32
Imports CalbeTra.C_MidetorCore
Imports CalbeTra.C_StringFnk
Imports JalviVia
Imports JalviVia.C_GlDx
Imports JalviVia.C_GlDxExp
Imports ValvaLia
Imports ObraBex
Imports ObraBex.MidetorRtfEdit
Imports ObraBex.MidetorTextEdit
Imports ObraBex.WfpHelpEdit
Imports WfpLocCore.C_Loc
Imports JaldeRio.C_GenNummer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a control to one attaches any
    ''' Handles-clause handlers for it, and reassigning the field detaches them from the previous
    ''' control.
    ''' </summary>
    Friend WithEvents uchRelTable1 As ObraBex.WfpHelpEdit
    Friend WithEvents uccFreiBit3 As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit2 As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit1 As ObraBex.WfpCheckEdit
    Friend WithEvents xtcKopf As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpBemerkung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtpKopfDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcKopfDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKopfDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peKopfDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xscKopf As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents tsPreisEinh As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents uchMWST As ObraBex.WfpHelpEdit
    Friend WithEvents uchEinheit As ObraBex.WfpHelpEdit

    Private bolNew As Boolean
    Private bolReadonly As Boolean
    Private IdBelegeKopf As Integer
    Private bolChange As Boolean
    Private RunNextNew As Boolean
    Private MainForm As Object
    Private Cl_GenNr As C_GenNr
    Private bolLoad As Object
    Private IdAcl As Integer

    Private alFieldEingabePlicht As New ArrayList 'z.B.: "cZahlungsGrund|App_Dictionary_1|Text",
    ''' <summary>
    ''' Filled once by the field initializer, which runs before the constructor body, so the
    ''' collection already exists when InitializeComponent runs; ReadOnly stops the reference from
    ''' being replaced later.
    ''' </summary>
    Private ReadOnly ColString As Collection = LoadColString(0,
                                                             "823, 824, 951, 1668, 1695, 1684, 1699, 1700, 1733, 2483", "")

    ''' <summary>
    ''' InitializeComponent must run first here, because every WithEvents control field stays
    ''' Nothing until it creates and assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing, and the check avoids calling Dispose on a null
        ' reference; when disposing is False, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call still runs whether or not the container was disposed, so the form's own
        ' resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
