' Holds the designer-side part of the F_Lager ribbon form: the inventory grid and its view, the
' export buttons, the add and delete buttons, a time editor and two SVG image collections, plus
' private flags and integer IDs. The constructor fills a read-only collection from
' C_Loc.LoadColString before InitializeComponent builds the controls. Dispose releases the
' designer's component container and then hands off to the base form.
Imports WfpLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Lager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so handlers elsewhere in the class can attach through Handles clauses,
    ''' and Friend so code anywhere in the assembly can reach them.
    ''' </summary>
    Friend WithEvents gcInventur As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvInventur As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemLookUpEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teInventur As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents beiBuchungen As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemDateTimeOffsetEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateTimeOffsetEdit
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiZert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    Private IdT_Lager As Integer
    Private IdT_LagerInventur As Integer
    Private bolChange As Boolean
    Private bolInventur As Boolean
    Private bolLoad As Boolean

    ''' <summary>
    ''' ReadOnly, so it can be assigned only in the constructor. It is filled before
    ''' InitializeComponent runs, so it already holds its entries while the controls are being
    ''' built.
    ''' </summary>
    Private ReadOnly ColString As Collection   'Local Array
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        ColString = C_Loc.LoadColString(2, "90,60,61,62,63,3995,3996,3997,3998,3999,4001,4002,4003,4004,4005,4008,4030,4011,4010,4038,4039,4040,4041,4042,4063,4064,4065,4066,4067,4043,4044,4045,4046,4047,4048,4049,4050,4051,4052,4053,4054,4055,4056,4057,4058,4059,4060,4061,4062,4017,4134,4567", "") 'Lade Loc-Texte für Menü
        '-------------------------------
        InitializeComponent()

        '--------------------------------------------

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, not from a finalizer, and only if
        ' the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, after the components.
        MyBase.Dispose(disposing)
    End Sub
End Class
