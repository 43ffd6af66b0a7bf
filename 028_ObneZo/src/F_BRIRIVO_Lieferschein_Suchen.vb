' Declares the fields that hold a ribbon form's controls (ribbon, grid, date editors, bar buttons,
' image collections), plus its own state fields. The constructor fills the read-only string
' collection first and then builds the controls through InitializeComponent. Dispose releases the
' component container and then hands off to the base form.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore
Imports CalbeTra
Imports CalneRio.C_Comm
Imports System.ComponentModel
Imports CalbeTra.C_ConstGl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Ribbon
Imports ValvaLia


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_Lieferschein_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents riDateVon As RepositoryItemDateEdit
    Friend WithEvents riDateBis As RepositoryItemDateEdit
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcLFS As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLFS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiDetailShow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenLieeferschein As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection

    ''' <summary>
    ''' Starts as False, and bolReadOnly below gets the Boolean default, which is also False.
    ''' </summary>
    Dim bolAuswahl As Boolean = False
    Dim bolReadOnly As Boolean
    ''' <summary>
    ''' Created at declaration, so the DataSet is never Nothing when the form starts, only empty.
    ''' </summary>
    Dim dsSource As DataSet = New DataSet
    ''' <summary>
    ''' Holds 0 until something assigns it.
    ''' </summary>
    Private IdLieferschein As Integer
    ''' <summary>
    ''' ReadOnly, so it can be assigned only in its declaration or in a constructor, as New does.
    ''' </summary>
    Private ReadOnly ColString As Collection

    Public Sub New()
        ' Runs before InitializeComponent and passes 2, then one comma-separated id list built
        ' from concatenated literals, then a third argument.
        ColString = C_Loc.LoadColString(2, "205,311,2599," &
                                  "721,2215,2217,2198,2199," &
                                  "2201,2205,2220,2221,2142,2218, 2545,2546,2209,2210,2211,487,2547," &
                                  "511,2544,2543,2604,2605, " &
                                  "432,434,576,527,532,533,534,535,536,539," &
                                  "723,912,913,910,911,1556,1557,2954", "")

        '
        ' The InitializeComponent() call is required for Windows Form designer support.
        '
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container was created, and the guard skips it then.
        ' Calls with disposing False skip it as well.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
