' Declares the designer half of the F_Import_JALVEVIA ribbon form: a ribbon with its pages,
' groups, buttons and two check items, a group control, two grids with their views and editor
' repositories, and two SVG image collections. It also holds the form's working state, such as a
' dataset, a file name, a change flag and a localized string collection, which field initializers
' set up when the form is created. The constructor only calls InitializeComponent, and Dispose
' releases the component container before the base form.
Imports System.ComponentModel
Imports System.Resources
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CalbeTra.C_ImpGlCoreDev
Imports JalviVia
Imports ValvaLia.F_CommCommDx
Imports ObraBex
Imports CalneRio.F_MainParent
Imports JaldeRio
Imports WfpNGgenImport
Imports Workflow = CalbeTra.C_ImpGlCoreDev
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Import_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to the events of these controls.
    ''' </summary>
    Friend WithEvents rcMain As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents rpgSpecialAktionen As RibbonPageGroup
    Friend WithEvents RibbonStatusBar As RibbonStatusBar
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents gcImpFile As GridControl
    Friend WithEvents gvImpFile As GridView
    Friend WithEvents RepositoryItemCalcEdit1 As RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit1 As RepositoryItemTextEdit
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bbiZuordnungHabDaten As BarButtonItem
    Friend WithEvents rpgClose As RibbonPageGroup
    Friend WithEvents bbiZuordnungKopfDaten As BarButtonItem
    Friend WithEvents gcHAB As GridControl
    Friend WithEvents gvHAB As GridView
    Friend WithEvents RepositoryItemCalcEdit2 As RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit2 As RepositoryItemTextEdit
    Friend WithEvents bbiImport As BarButtonItem
    Friend WithEvents bbiDetail As BarButtonItem
    Friend WithEvents bsiModelle As BarSubItem
    Friend WithEvents bsiKopfModelle As BarSubItem
    Friend WithEvents rpgZuordnungHabDaten As RibbonPageGroup
    Friend WithEvents rpgZuordnungKopfDaten As RibbonPageGroup
    Friend WithEvents bbiSettings As BarButtonItem
    Friend WithEvents bciEinzelstamm As BarCheckItem
    Friend WithEvents bciVerdichtet As BarCheckItem
    Friend WithEvents rpgModus As RibbonPageGroup
    Friend WithEvents RepositoryItemRadioGroup1 As RepositoryItemRadioGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Read from the default look-and-feel once at construction; being ReadOnly, it is never
    ''' reassigned afterwards.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    Private alColName As ArrayList
    Private downHitInfo As GridHitInfo = Nothing
    ''' <summary>
    ''' Created together with the form, so it is never Nothing before other code fills it.
    ''' </summary>
    Private mELDATXML As New DataSet()
    Private FileName As String
    Private bolChange As Boolean
    Private myJALVEVIA_TYPE As String = ""
    Private KuUid As String
    ''' <summary>
    ''' Loaded once per form instance by the field initializer, which runs before the constructor
    ''' body and InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "214,1811,1812", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, and only when the
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, so the base form releases its own resources even when components is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
