' Declares the controls of a DevExpress ribbon form with seven grids, each paired with its own add
' and delete buttons and a calculator and text cell editor, plus ribbon groups, a status bar, a
' group panel and two SVG image collections. The constructor fills a read-only string collection
' first and then builds the controls. Dispose releases the component container before passing
' control to the base form.
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Imp_Zuord_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the class can bind directly to these ribbon
    ''' items and containers.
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
    ''' Each block below follows one pattern: a delete button, an add button, a grid control with
    ''' its grid view, and a numbered calculator editor and text editor for its cells. The editor
    ''' numbers do not follow the grid order: STKL uses 4, GKL 3, HA 2, HS 1, RINDE 7, KALAMITAET 5
    ''' and NA 6.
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
    Friend WithEvents sbDelRINDE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddRINDE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcRINDE As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRINDE As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelKALAMITAET As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddKALAMITAET As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcKALAMITAET As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKALAMITAET As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelNA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddNA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcNA As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvNA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Shared by the whole form: one group panel, and small and large SVG image collections for
    ''' item icons.
    ''' </summary>
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolLoad As Boolean

    ''' <summary>
    ''' ReadOnly, so the reference can be assigned only in the constructor. The collection's
    ''' contents can still change.
    ''' </summary>
    Private ReadOnly ColString As Collection                'locals Colstring

    Public Sub New()

        ' Runs before InitializeComponent, so ColString is already set when any control setup code
        ' executes. The second argument lists fifteen comma-separated numeric keys.
        ColString = C_Loc.LoadColString(0, "340, 491, 487, 495, 499, 515, 723, 949, 1503, 1504, 1505, 1506, 1507, 1508, 1509", "")
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Designer components are released only on an explicit Dispose, when disposing is true,
        ' and not from a finalizer. The Nothing check covers a form whose container was never
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called, so the base form frees its own resources whether or not the components
        ' were disposed above.
        MyBase.Dispose(disposing)
    End Sub

End Class
