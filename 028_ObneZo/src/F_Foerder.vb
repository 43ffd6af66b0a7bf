' Designer-side declarations for a ribbon form that shows several DevExpress grids, tab pages and
' ribbon buttons, together with the private state the form keeps per instance. The field
' initializers run first, then the constructor calls InitializeComponent to build the declared
' controls, and Dispose releases the component container when the form is closed.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports CalbeTra.C_Comm
Imports JalviVia
Imports JalviVia.MI_CGL_DX_Core
Imports JalviVia.gvl
Imports ObraBex
Imports ObraBex.MI_CLIB_core
Imports MidetorLocCore.C_Loc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only released on an explicit dispose, not during finalization, and it
        ' may be Nothing when the designer registered no components, so both checks are needed
        ' before calling it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last, so its window handle and child controls are released
        ' after the component container is gone.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses; each field
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents gvTatigkeit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents gcTatigLeistKalkul As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTatigLeistKalkul As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents xtc2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpGemarkungen As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpQuasator As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcGemNachweis As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGemNachweis As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcWaldNachweis As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvWaldNachweis As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDokumente As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDokumente As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ofdDatei As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionenTables As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAddData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents bbiOpenPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchAdrDienstleister As ObraBex.ucHelp
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    Private IdFoerderKopf As Integer
    Private bolChange As Boolean
    Private bolNew As Boolean
    ''' <summary>
    ''' The skin is read from the default look-and-feel once, when the instance is created. Because
    ''' the field is ReadOnly, it keeps that same Skin reference for the form's lifetime.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    Private ActiveFilterString As String = ""
    ''' <summary>
    ''' Filled once per form instance by LoadColString, with index 0 and a comma-separated list of
    ''' numeric IDs. ReadOnly prevents reassignment, but the collection's contents can still change.
    ''' </summary>
    Private ReadOnly colString As Collection = LoadColString(0, "326, 998, 1419, 3015, 3016, 3022", "")
    ''' <summary>
    ''' Loaded the same way as colString but with index 2 and a longer ID list. Spaces between
    ''' entries are irregular, so whatever splits this list must tolerate both "619,1000" and "619,
    ''' 1000".
    ''' </summary>
    Private ReadOnly ColString2 As Collection = LoadColString(2, "11, 27, 317, 318, 319, 320, 321, 322, 324, 325, 328, 329, 341, 344, 619,1000, 1003, 1006, 1007, 1008, 1009, 1010,2986, 3023, 3024, 3025, 3026, 3027, 3028, 3029, 3030, 3031, 3032", "")
    Private dtFL As DataTable
    Private dtFTN As DataTable
    Private dtTatigkeitData As DataTable
    Private bolSpeichernErr As Boolean
    Private gvTatigkeitMenu As C_GridView_Menu
    Private strMe As String

    ''' <summary>
    ''' In VB, field initializers run before this body, so both collections and currentSkin already
    ''' exist when InitializeComponent creates the controls.
    ''' </summary>
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

End Class
