Imports DevExpress.Utils.Extensions
Imports ObneZo.com.hab

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucHabTabPolterdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bbiLieferschein As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHabZertFill As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCIM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgZertifizierung As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgHABArten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgRechDefault As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgAuftrag As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' The DocumentManager and its WidgetView lay out the list, editor and map panels as the three
    ''' documents below, placed on a grid of three columns and three rows.
    ''' </summary>
    Friend WithEvents dmPolter As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents wvPolter As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents docGRID As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docEDITOR As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docMAP As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMengen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNatural As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup

#Region "Properties"
    Private frmParameter As C_HabFormParameter

    ''' <summary>
    ''' Aktion welche auf den Edit ausgeführt werden soll.
    ''' </summary>
    ''' <remarks>date 20251103</remarks>
    Private _ActionName As String

    ''' <summary>
    ''' Custom Grid für Polter
    ''' </summary>
    ''' <remarks>date 20260402</remarks>
    Private objGrid As ucGridPolter

    ''' <summary>
    ''' Map Grid für Polter
    ''' </summary>
    ''' <remarks>date 20260401</remarks>
    Private objMap As ucMapPolter

    ''' <summary>
    ''' Editierprogramm für Polter
    ''' </summary>
    ''' <remarks>date 20251202</remarks>
    Private objPolter As ucHabPolter

    ''' <summary>
    ''' View Kachel
    ''' </summary>
    ''' <remarks>date 20251201</remarks>
    Private clVW As C_WidgetView

    ''' <summary>
    ''' Stringsammlung gemäss Localize
    ''' </summary>
    ''' <remarks>date 20260110</remarks>
    Private colString As Collection

    ''' <summary>
    ''' Liste welche die Checkboxen der HABArt enthält und die Selection und Availibility steuert.
    ''' </summary>
    ''' <remarks>date 20260127</remarks>
    Private lHabArt As List(Of DevExpress.XtraBars.BarCheckItem)

    ''' <summary>
    ''' Eventhandler für das Schliessen der tabpage und somit des Editfensters
    ''' </summary>
    ''' <remarks>date 20260226</remarks>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick


    ''' <summary>
    ''' Eventhandler für das Abbrechen des Editiervorganges
    ''' </summary>
    ''' <remarks>date 20260224</remarks>
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick

    ''' <summary>
    ''' Eventhandler für das Speichern nach erfolgreichem Editiervorgang
    ''' </summary>
    ''' <remarks>date 20260224</remarks>
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick

    ''' <summary>
    ''' Eventhandler für custom Button Actions
    ''' </summary>
    ''' <remarks>date 20260224</remarks>
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

#End Region ' Properties

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose call. On the finalizer path
        ' (disposing is False) they may already be collected, so they are left alone. components
        ' stays Nothing when the designer created no container-owned component, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and comes last, so the control itself is torn down only
        ' after the components it owns.
        MyBase.Dispose(disposing)
    End Sub

End Class
