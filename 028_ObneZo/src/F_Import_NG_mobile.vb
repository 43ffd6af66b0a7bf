' Declares the designer half of a ribbon form that holds two grids, one named for import files and
' one for HAB data, inside a split container, plus ribbon buttons and sub-menus for mapping,
' detail, import and closing. The control fields are created and wired by InitializeComponent,
' which the constructor calls. The private fields hold per-instance state shared with the rest of
' the partial class. Field initializers run before the constructor body, so the skin and localized
' strings exist before any control is built.
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports MidetorLocCore.C_Loc
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Import_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; during finalization only
        ' the base cleanup runs, and components can be Nothing when no designer component needed a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; assigning a new object to a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgZuordnungHabDaten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgZuordnungKopfDaten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiZuordnungHabDaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiZuordnungKopfDaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiKopfModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiDetail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHAB As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHAB As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcImpFile As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvImpFile As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Resolved once per form from the default look and feel, so it reflects the skin active when
    ''' the form was created.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    Private alColName As ArrayList
    ''' <summary>
    ''' Starts as Nothing, so any code reading it must check for that first.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing
    ''' <summary>
    ''' Each form instance gets its own empty DataSet.
    ''' </summary>
    Private dsMobileNgXML As DataSet = New DataSet
    Private FileName As String
    Private bolChange As Boolean
    ''' <summary>
    ''' Loaded once per instance from ids passed as one comma-separated string; as a field
    ''' initializer it runs before InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "214,157,432,1811,1812,315,573,576,950,3866", "")

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs, so other setup must come
    ''' after it.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
