' Declares the designer half of a DevExpress ribbon form: the ribbon with its pages, groups,
' buttons and popup menus, a status bar, a grid with its views, progress-bar editors and two SVG
' image collections, plus a few private state fields. The constructor runs InitializeComponent,
' and the Dispose override releases the component container before the base form cleans up.
Imports DevExpress.XtraBars
Imports System.Drawing.Drawing2D
Imports ObraBex.CustomException
Imports JaldeRio.C_LogTable
Imports CalbeTra.SrvConst
Imports MidetorLocCore.C_Loc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Imp_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bsiModel_SpaltenHabdaten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rimpbMain As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents ripbMain As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents bbiListViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmExcelVorlage As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmModelle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents gcHabdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiQuasator As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNutzungsart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKalamitat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGemarkung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSelektiertePositionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdHabKopf As Integer
    ''' <summary>
    ''' Each form instance gets its own caption helper, created when the instance is constructed.
    ''' </summary>
    Private cl_ColumnCaptionHab As New C_ColumnCaptionHab
    ''' <summary>
    ''' Starts as True for every new instance of the form.
    ''' </summary>
    Private bolFromRun As Boolean = True
    ''' <summary>
    ''' Field initializers run before the constructor body, so this collection is filled once,
    ''' before InitializeComponent runs, and being ReadOnly it cannot be replaced afterwards.
    ''' </summary>
    ReadOnly ColString As Collection = LoadColString(0, "205,214,311,3637", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on finalizer calls, where managed objects must not be
        ' touched; the Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
