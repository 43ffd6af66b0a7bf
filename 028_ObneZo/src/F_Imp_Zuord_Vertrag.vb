' Declares the designer-managed half of a ribbon form with five grid sections (STKL, GKL, HA, HS,
' ME), each with its own add and delete buttons and its own calculator and text repository
' editors, under a ribbon that has a configuration group, a models submenu and a close button.
' Importing C_Loc lets its shared members be called without qualification. The constructor fills
' ColString before building the controls, and Dispose releases the designer's component container
' before passing disposal on to the RibbonForm base.
Imports MidetorLocCore.C_Loc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Imp_Zuord_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ribbon has one main page with a configuration group and a close group; the status bar
    ''' and the three bar items below are the items the ribbon hosts.
    ''' </summary>
    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Each grid section follows the same pattern: a delete and an add SimpleButton, a GridControl
    ''' with its GridView, and a calc and a text repository editor numbered per section, so STKL
    ''' uses 4, GKL 3, HA 2, HS 1 and ME 5.
    ''' </summary>
    Friend WithEvents sbDelSTKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddSTKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcSTKL As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSTKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelGKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddGKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcGKL As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelHA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddHA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcHA As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelHS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddHS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcHS As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Two SVG image collections, one named for small and one for large images, kept separate from
    ''' the ribbon items that use them.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    ''' <summary>
    ''' The ME section lists its grid before its buttons and add before delete, unlike the other
    ''' four; declaration order of these WithEvents fields has no effect.
    ''' </summary>
    Friend WithEvents gcME As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvME As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbAddME As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbDelME As DevExpress.XtraEditors.SimpleButton

    Private bolLoad As Boolean

    Public Sub New()
        ' ColString is assigned before InitializeComponent, so any designer code that reads it
        ' already sees the loaded value. The arguments, 0, a comma-separated list of numbers and
        ' an empty string, are passed to LoadColString as they stand.
        ColString = LoadColString(0, "431, 491, 487, 495, 499,  723,  1503, 1504, 1505, 1506, 1507, 1508, 1509", "")
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is freed only when disposing is True; the finalizer path, with
        ' disposing False, skips managed cleanup.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the RibbonForm and its child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

End Class
