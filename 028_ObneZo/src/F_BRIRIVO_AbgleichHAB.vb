' Designer half of a ribbon form that declares its ribbon page, groups, buttons, grid view, date
' editors and SVG image collections as WithEvents fields, so handlers can attach to them with
' Handles. The constructor runs InitializeComponent to create these controls. Dispose releases the
' components container and then the base form. A collection of localized strings is loaded once
' for each form instance.
Imports System.ComponentModel
Imports ValvaLia
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.ToolbarForm
Imports JaldeRio
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports DevExpress.Pdf.Native
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_AbgleichHAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Holds components that are released together in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents riDateVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents riDateBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcHab As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHAB As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiOpenLieeferschein As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBririvoAbgliechZuruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Start state is no check flag, header id 0 and an empty table, so dataSourceLieferschein is
    ''' never Nothing when the form opens.
    ''' </summary>
    Private bolCheck As Boolean = False
    Private IdHabKopf As Integer = 0
    Private dataSourceLieferschein As New DataTable

    'Muss auf True gesetzt werden, wenn Read Only Bildschirm geöffnet wird - muss immer auf true gesetzt sein
    Dim bolReadOnly As Boolean


    ''' <summary>
    ''' Runs for each instance before the constructor body, passing 2, a comma-separated id list in
    ''' which some ids carry a leading space, and an empty string.
    ''' </summary>
    Private ReadOnly ColString As Collection =
    MidetorLocCore.C_Loc.LoadColString(2,
    "205,311,2599,721,573,2215,2217,2198,2199,2201,2205,2220,2221,2142,2218, 2545,2546,2209,2210,2211,487,2547,511,2544,2543,2604,2605, 432,434,576,527,532,533,534,535,536,539,723,912,913,910,911,1556,1557,2954,3227",
    ""
    )

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, and it is released only on explicit disposal, not from the
        ' finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal always runs last, after the owned components are gone.
        MyBase.Dispose(disposing)
    End Sub

End Class
