' The partial form class for a ribbon window, declaring its ribbon, buttons, group panels, two
' ucNumber inputs, a grid with its view and SVG image collections, plus per-instance state. The
' constructor builds the controls, and Dispose releases the designer's component container before
' the base form.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports MidetorAppCode
Imports ObraBex
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Abschlagszahlung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents so Handles clauses elsewhere in the partial class can bind to
    ''' them once InitializeComponent creates them.
    ''' </summary>
    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcVermarktung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnAbschlagszahlung As ObraBex.ucNumber
    Friend WithEvents ucnPreis As ObraBex.ucNumber
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiOpenRechnung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdRechKopf As Integer
    ''' <summary>
    ''' This starts as an empty string rather than Nothing, so string comparisons on it do not hit a
    ''' null reference.
    ''' </summary>
    Private AdrKatTyp As String = ""
    Private bolRun As Boolean
    ''' <summary>
    ''' Loaded once per instance during construction; ReadOnly stops the reference being replaced
    ''' afterwards.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "142,683,684, 696, 698, 704, 728, 729, 827, 1072, 1164, 1557, 1977", "")

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since it creates those
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing when no designer components were added, so it is checked
        ' first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
