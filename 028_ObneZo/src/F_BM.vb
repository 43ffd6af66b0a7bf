' Declares the controls and state of a DevExpress ribbon form: ribbon bar buttons and a toggle
' switch, row and column definitions for a widget view with one widget document, two SVG image
' collections, the user controls the form holds as tiles, and the ids and flags for the record
' being edited. Dispose releases the components container first, and only on an explicit dispose.
' It then hands off to the base form.
Imports DevExpress.XtraReports.UI
Imports ObneZo.LanreTo
Imports ObneZoGeneral

Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.AIIntegration

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True. During finalization (False)
        ' they are left alone, and a Nothing container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these items' events. Assigning a new instance to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents bbiMapErstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMapAllErstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKundeChange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportEldat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tgsEldat As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiVersandMailDruckKunde As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckKundeBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckSpediter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckSpediterBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiZusTxt1Delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusTxt2Delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These are grid column and row definitions for a widget view layout: three columns and seven
    ''' rows are declared.
    ''' </summary>
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents docEUDR As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition5 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition6 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition7 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Both ids share one declaration. Like every Integer field, they read 0 until assigned.
    ''' </summary>
    Private IdBM_Kopf, IdVertragKopf As Integer
    Private IdT_KatAdress As Integer
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' This flag is Public, unlike the other state fields, so code outside the form can read or set
    ''' it. It starts False.
    ''' </summary>
    Public bolChange As Boolean

    Private objKundeBMinfo As ucKundeBM_info
    Private objKopfBMinfo As ucKopfBM_info
    Private objVertragInfo As ucVertrag_info
    Private objHolzBMinfo As ucHolzBM_info
    Private objPolter As ucPolterBM_edit
    Private objPDFDocuments As ucBMDocuments
    Private objMap As ucMapBM
    ''' <summary>
    ''' This control comes from CalneRio, unlike the other tile controls, which resolve through
    ''' the namespaces imported above.
    ''' </summary>
    Private objEUDR As CalneRio.ucEUDRGrid
    ''' <summary>
    ''' Two fields share the ucZusTextRTF_info type, so each needs its own instance.
    ''' </summary>
    Private objZusTextRTF1Info As ucZusTextRTF_info
    Private objZusTextRTF2Info As ucZusTextRTF_info

    Private bolLoad As Boolean

    ''' <summary>
    ''' ReadOnly fixes only the reference, which can be set in a declaration or constructor. Items
    ''' can still be added to or removed from the collection.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection
    Private clVW As C_WidgetView

End Class
