' Designer-generated partial of a DevExpress user control that implements IHabTabControls and
' declares its ribbon pages, ribbon groups, a tab control with three pages and a button item as
' WithEvents fields. It also holds a form-parameter object, a list of check items and a
' collection, and raises four interface events. Dispose releases the component container before
' handing off to the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucHabTabKopfdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose and only when it exists; when
        ' disposing is False, the managed components are left untouched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in every case, after the container, so the control itself is
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to the events of these ribbon items.
    ''' </summary>
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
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
    Friend WithEvents xtcKopfdaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpKopfDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpVermZuord As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiNatural As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Private frmParameter As C_HabFormParameter
    ''' <summary>
    ''' Declared without New, so this list and ColString stay Nothing until assigned.
    ''' </summary>
    Dim lHabArt As List(Of DevExpress.XtraBars.BarCheckItem)
    Dim ColString As Collection
    ''' <summary>
    ''' The three button events use delegate types declared by IHabTabControls, so handler
    ''' signatures follow that interface.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    ''' <summary>
    ''' The handler signature comes from the LanreTo.DataAction delegate, not from
    ''' IHabTabControls.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

End Class
