' Declares the designer-held controls, interface events and state fields of a DevExpress user
' control that implements IAdrTabControls. Its ribbon has action, info, close and export groups,
' alongside group panels, expand and collapse buttons, tree list columns, a checked list box and
' two SVG image collections. The interface events are declared Private, so subscribers can only
' attach through an IAdrTabControls reference. Dispose releases the designer component container
' before the base control.
Imports System.Data.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports LanreTo

#Region "ucAdrTabKategorie"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabKategorie
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only on an explicit Dispose call, not during finalization.
        ' The container is Nothing when the designer registered no components, so both conditions
        ' are checked.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, so the base control releases its own handles even when there is no
        ' component container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any method declared with a Handles clause for these fields is attached
    ''' automatically whenever a control is assigned to the field.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcGruppe As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbCollapse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbExpand As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlcChecked As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents OLD As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents gcKategorie As DevExpress.XtraEditors.GroupControl
    Friend WithEvents clbcKategorie As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents tlcKurz As DevExpress.XtraTreeList.Columns.TreeListColumn

#Region "Declarations"

    ''' <summary>
    ''' These are Private but implement the interface, so outside code can raise or subscribe to
    ''' them only when it holds an IAdrTabControls reference.
    ''' </summary>
    Private Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Private Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Private Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    ''' <summary>
    ''' Uses the DataAction delegate from the interface as its handler signature.
    ''' </summary>
    Private Event OnCustomAction As DataAction Implements IAdrTabControls.OnCustomAction

    ''' <summary>
    ''' Both fields stay Nothing until they are assigned. The Microsoft.VisualBasic Collection used
    ''' for colString is indexed from one.
    ''' </summary>
    Private frmParameter As C_AdrFormParameter
    Private colString As Collection

#End Region ' Declarations

End Class
#End Region ' ucAdrTabKategorie
