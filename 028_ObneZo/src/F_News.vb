' Designer-managed half of a ribbon form that shows news entries as tiles in a grid beside a
' rich-text area, with a navigation bar offering unread and read items and ribbon buttons for
' closing and marking as read. The constructor builds every control through InitializeComponent,
' and Dispose releases the component container with them.
Imports DevExpress.XtraEditors
Imports DocumentFormat.OpenXml.Wordprocessing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_News
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it is assigned there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'RibbonForm overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is touched only when disposing is True and it was created, so a finalizer
        ' call or a form without container-hosted components skips it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the ribbon form's own resources are released even
        ' when no container exists.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents sccForm As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcNews As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvNews As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colTITEL As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colDATUM_INFO As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colTEXT As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents gcContent As DevExpress.XtraEditors.GroupControl
    Friend WithEvents recNews As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents onbFilter As DevExpress.XtraBars.Navigation.OfficeNavigationBar
    Friend WithEvents nbiUnread As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents nbiRead As DevExpress.XtraBars.Navigation.NavigationBarItem
    Friend WithEvents lcData As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcTitel As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lcDatum As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lcText As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents bbiMarkAsRead As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colT_NEWS_KAT_KURZ As DevExpress.XtraGrid.Columns.TileViewColumn

    Private bolRun As Boolean
#Region "Member"
    ''' <summary>
    ''' Color is a structure, so this holds Color.Empty until it is assigned.
    ''' </summary>
    Private UnreadTextColor As Color
    ''' <summary>
    ''' Starts at -1, below every data row handle, which are zero or greater, so no row counts as
    ''' current before one is recorded.
    ''' </summary>
    Private currentRowHandle As Integer = -1
#End Region
#Region "Properties"
#End Region
#Region "Open and Close"
#End Region
#Region "Grid and Tile"

#End Region
End Class
