' Declares the designer-managed half of a ribbon form: a ribbon with close and special-action
' buttons, a status bar, a group control and eight grid controls, each paired with a grid view and
' several with calculator-edit repository items for numeric cells. It also holds form state that
' the class's other members share: a file name, a DataSet, an import flag, a set of DataTables, a
' c_HAB_UFakt instance and the current skin. The constructor must run InitializeComponent before
' any control is touched, and Dispose releases the component container before the base form.
Imports ObneZo.DatenModul
Imports DevExpress.XtraEditors
Imports System.Environment
Imports JalviVia
Imports DevExpress.XtraBars
Imports CalbeTra
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.VisualEffects
Imports ValvaLia.Klassen

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Import_MobileForst_NG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcImportMobileForstNG As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHABBildung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl

    ''' <summary>
    ''' Each grid control is displayed through the grid view declared directly after it, so renaming
    ''' or removing one means updating its partner too.
    ''' </summary>
    Friend WithEvents gcGeoobjekte As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGeoobjekte As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents gcPreise As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPreise As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents gcVorbeldaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVorbeldaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcHolzdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHolzdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents gcQuasatordaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvQuasatordaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents gcPolterdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPolterdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents gcLosdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLosdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents gcKopfdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKopfdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ricePartner As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private FileName As String
    ''' <summary>
    ''' The DataSet, the DataTables and cl_Menge all stay Nothing until something assigns them, so
    ''' code that reads them must run after that point or check for Nothing.
    ''' </summary>
    Private dsXML As DataSet
    Private bolImport As Boolean
    Private dtHabart, dtErfart, dtLos, dtPolter, dtHA, dtHS, dtGKL, dtSTKL, dtRinde As DataTable
    Private dtME As DataTable

    Private cl_Menge As c_HAB_UFakt

    ''' <summary>
    ''' The skin is read once from the application's default look-and-feel when the form object is
    ''' built. Being ReadOnly, it cannot be reassigned later.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)


    ''' <summary>
    ''' InitializeComponent must come first, because every WithEvents control above is Nothing until
    ''' it runs; any added setup belongs after this call.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True), not from
        ' the finalizer path. The Nothing check covers a form that never created the container.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs on both paths, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub


End Class
