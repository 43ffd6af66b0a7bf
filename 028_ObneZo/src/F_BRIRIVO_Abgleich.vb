' Declares the controls and private state of a DevExpress ribbon form: a ribbon with page groups
' and button items, a grid with its view, two date editors, SVG image collections, and fields
' holding tables, a data set and a message dictionary. The constructor fills the read-only
' ColString collection and then builds the controls through InitializeComponent, and Dispose
' releases the component container before the base form cleans up.
Imports MidetorLocCore.C_Loc
Imports ObneZo.Globals.C_Globals
Imports ObneZo.Globals.C_User
Imports ObneZo.Globals.C_NG_User
Imports ObneZo.C_Global_Functions
Imports WfpLocCore.C_Loc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar

    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' Repository date editors are editor templates for in-place editing, not controls placed on
    ''' the form themselves.
    ''' </summary>
    Friend WithEvents riDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents riDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleZuordnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLeerZuordnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcLFS As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLFS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiDetailShow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenLieeferschein As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenHab As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem

    ''' <summary>
    ''' bolReadOnly has no initializer, so it keeps the Boolean default of False.
    ''' </summary>
    Private bolCheck As Boolean = False
    Private bolReadOnly As Boolean
    Private bolRun As Boolean = True
    Private dataSourceHab As New DataTable
    Private dataSourceBRIRIVOHab As New DataTable
    Private dsSource As New DataSet
    Private dMsgList As New Dictionary(Of String, String)

    Private IDsLieferschein As String = ""

    ''' <summary>
    ''' ReadOnly allows assignment only during construction, so New is the one place that can fill
    ''' it.
    ''' </summary>
    Private ReadOnly ColString As Collection

    Sub New()

        ' Loaded before InitializeComponent, so the collection is already set while the designer
        ' code builds the controls.
        ColString = [LoadColString](2, "205,311,2599,721,214,2215,2217,2198,2199,2201,2205,2220,2221,2142,2218, 2545,2546,2209,2210,2211,487,2547,511,2544,2543,2604,2605, 432,434,576,527,532,533,534,535,536,539,723,912,913,910,911,1556,1557,2954, 522,523,524,525,526,2192,2191,2219,3314", "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, and the Nothing check avoids
        ' calling Dispose on an unassigned container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
