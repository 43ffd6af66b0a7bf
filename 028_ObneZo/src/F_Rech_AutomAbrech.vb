' Declares a DevExpress ribbon form, with WithEvents fields for its ribbon buttons, toggle switch,
' check item, submenu, page groups and SVG image collections, plus private form state.
' Construction first loads a string collection, then calls InitializeComponent, and Dispose frees
' the components container before the base form.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports WfpLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Rech_AutomAbrech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' None of these WithEvents fields has an initializer, so each stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFixpreis As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenRech As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgOpenForm As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiOpenAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btsiWB As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiAutomatGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAlleKreise As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private pAction As String
    Private IdRechKopfAus As Integer
    Private IdT_KatAdress As Integer
    Private bolChange As Boolean = False
    Private alReadOnly As ArrayList
    Private alReportsList As ArrayList
    ''' <summary>
    ''' As a field initializer, this runs on every construction before the constructor body and
    ''' InitializeComponent, and the number list goes to C_Loc.LoadColString as one string.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "327, 455, 573, 576,707, 729, 789, 791, 1082, 1419, 1472, 2013, 2014, 2015, 2016, 2017, 3311,4070", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is freed only on an explicit Dispose call and only if it exists, while the
        ' base Dispose always runs afterwards.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
