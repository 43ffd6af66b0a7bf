' Designer-side half of a ribbon form for an import: it declares a ribbon with page groups and
' buttons, a group control holding two grids with their views and repository editors, and two SVG
' image collections. It also declares form state: a skin, a column-name list, a grid hit-info
' slot, a file name, a change flag, a localized collection and an import object. The constructor
' calls InitializeComponent, and Dispose releases the components container before handing off to
' the base form.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports CalbeTra
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Import_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ''' <summary>
    ''' Container for components registered with the form; Dispose releases it only when it was
    ''' created and disposing is True.
    ''' </summary>
    Private components As IContainer
    Friend WithEvents rcMain As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents rpgZuordnungHabDaten As RibbonPageGroup
    Friend WithEvents RibbonStatusBar As RibbonStatusBar
    Friend WithEvents rpgZuordnungKopfDaten As RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As RibbonPageGroup
    Friend WithEvents rpgClose As RibbonPageGroup
    Friend WithEvents bbiZuordnungHabDaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiZuordnungKopfDaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiKopfModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiDetail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents gcHAB As GridControl
    Friend WithEvents gvHAB As GridView
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcImpFile As GridControl
    Friend WithEvents gvImpFile As GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    ''' <summary>
    ''' Read once as a field initializer when the form is constructed; being ReadOnly, the field is
    ''' never reassigned.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    Private alColName As ArrayList
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
    Private FileName As String
    Private bolChange As Boolean
    ''' <summary>
    ''' Field initializers run before the constructor body, so this collection is already loaded
    ''' when InitializeComponent executes.
    ''' </summary>
    Private ReadOnly ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "214,1811", "")
    Private Cl_Import_WFP As C_Imp_WFP

    Public Sub New()


        'The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check keeps Dispose from failing when no container was ever created.
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
