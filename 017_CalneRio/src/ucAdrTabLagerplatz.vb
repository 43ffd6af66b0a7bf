' Declares the designer-managed part of an XtraUserControl that implements IAdrTabControls: the
' grid view, ribbon items, SVG image collections and checkbox as WithEvents fields, plus the
' interface's button and custom-action events. Dispose releases the designer component container
' before the base control cleans up.
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraEditors
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabLagerplatz
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, and only when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to this control's events.
    ''' </summary>
    Friend WithEvents gvLager As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiKoordinaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgErweiterteSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox

#Region "Properties"


    ''' <summary>
    ''' These events implement the interface's events, so handlers subscribe through
    ''' IAdrTabControls.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

#End Region

#Region "Vars"
    Private frmParameter As C_AdrFormParameter

    ''' <summary>
    ''' A Visual Basic Collection is indexed from 1 and can also hold items under string keys.
    ''' </summary>
    Private colString As Collection
#End Region


End Class
