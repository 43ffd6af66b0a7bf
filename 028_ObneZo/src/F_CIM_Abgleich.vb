' A DevExpress ribbon form whose partial class declares the ribbon, its page groups, buttons,
' check items, date repository items, the grid with its view and the SVG image collections, along
' with working state: flags, two data tables, a message dictionary, an ID string and a data set.
' The constructor loads the localized string collection before InitializeComponent builds the
' controls. Dispose releases the designer's components container and then always defers to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_CIM_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents riDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents riDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleZuordnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLeerZuordnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcCIM As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCIM As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiOpenCIM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciHabKopf As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciLos As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciPolter As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents rpgDetailLevel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAswahlData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' bolCheck is set to False explicitly, while bolReadOnly takes the Boolean default, which is
    ''' also False.
    ''' </summary>
    Dim bolCheck As Boolean = False
    Dim bolReadOnly As Boolean
    ''' <summary>
    ''' These collections are created with the form, so they are never Nothing unless they are
    ''' reassigned later.
    ''' </summary>
    Private _dataSourceHelp As New DataTable
    Private _dataSourceZuorden As New DataTable
    Private dMsgList As New Generic.Dictionary(Of String, String)
    Dim IDsCIM As String
    Private dsSource As New DataSet
    ''' <summary>
    ''' Because ColString is ReadOnly, only the constructor can assign it, and it is loaded before
    ''' InitializeComponent runs.
    ''' </summary>
    Private ReadOnly ColString As Collection

    Sub New()

        ColString = MidetorLocCore.C_Loc.LoadColString(2,
         "11,205,311,3658,721," +
         "2209,3592,2191,2216,3604,3605,3606,3607,3608,3609,3610,3611,3612,3613,3614,3615,3616,3617,3618,3619,3620,3621,3622,3623,3624,3625,3626,3627,3628,3629,3630,3631,3646,3647,3648,2194,3669,5122,5123,5124,432,434,576,527,532,533,534,535,536,539,723,912,913,910,911,1556,1557,2954,60,61,62,63",
         "")

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer creates no container, so the check prevents a
        ' null dereference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on both the disposing and the finalizer paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
