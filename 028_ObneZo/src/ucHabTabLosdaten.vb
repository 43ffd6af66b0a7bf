' Declares the designer half of a DevExpress user control that combines a ribbon of pages, groups
' and buttons with a grid, a two-page tab control, a split container and two nested user controls.
' Dispose releases the components container before handing off to the base class. The control
' raises close, cancel-edit, save and custom-action events through IHabTabControls, so a host can
' react to its buttons without knowing the concrete type. The private fields have no initializers,
' so they stay Nothing or zero until other partial parts of the class assign them.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors

Imports DevExpress.XtraReports.UI

Imports LanreTo
Imports System.Net.Mail
Imports DevExpress.XtraBars
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucHabTabLosdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls
    '*****************************************************************************************************
    '*  Steuerung der Aufträge und Losdeten
    '*****************************************************************************************************

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, not on the finalizer path. It can
        ' be Nothing when the designer created no component that needed it, so the null check is
        ' required.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs last and runs whether or not the container existed, so the control's
        ' own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other partial parts attach to these items. Assigning a
    ''' new object to the field moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents bbiLosNeubildung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuftrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHabZertFill As DevExpress.XtraBars.BarButtonItem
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
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcLosdaten As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' gvLosdaten is the view that lays out the rows of gcLosdaten. Column and row behaviour is set
    ''' on the view, not on the grid control.
    ''' </summary>
    Friend WithEvents gvLosdaten As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' xtcLosdaten holds the two pages xtpLos and xtpLosDoc, so only one of them is visible at a
    ''' time.
    ''' </summary>
    Friend WithEvents xtcLosdaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpLos As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLosDoc As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents xscLos As DevExpress.XtraEditors.XtraScrollableControl
    ''' <summary>
    ''' The Global prefix resolves ucHabDokument from the root namespace. Without it, a nested
    ''' namespace also called ObneZo could make the name resolve elsewhere.
    ''' </summary>
    Friend WithEvents ucDocLos As Global.ObneZo.ucHabDokument

    ''' <summary>
    ''' beiFontZoom places the editor on the ribbon. Its zoom track-bar behaviour comes from the
    ''' repository item ribeiFontZoom, which the bar item uses as its edit template.
    ''' </summary>
    Friend WithEvents beiFontZoom As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ribeiFontZoom As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar

    Friend WithEvents sccLos As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' Unlike ucDocLos, this nested control's type has no Global prefix, so it resolves through
    ''' ordinary namespace lookup.
    ''' </summary>
    Friend WithEvents ucLos As ucHabLos
    Friend WithEvents bbiNatural As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage

    Private frmParameter As C_HabFormParameter

    Private _ActionName As String
    Private cl_ColumnCaptionHab As C_ColumnCaptionHab
    Private colString As Collection

    ''' <summary>
    ''' lHabArt is Nothing until another part of the class creates it, so any code that iterates it
    ''' must run after that assignment.
    ''' </summary>
    Private lHabArt As List(Of BarCheckItem)

    Private AclID As Integer
    ''' <summary>
    ''' Each Implements clause binds the event to the interface member, so subscribers holding only
    ''' an IHabTabControls reference receive what this control raises.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    ''' <summary>
    ''' This event uses the DataAction delegate from LanreTo rather than a handler type nested in
    ''' IHabTabControls, so its signature follows that library.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

End Class
