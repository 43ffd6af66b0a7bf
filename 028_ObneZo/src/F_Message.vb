' Declares the designer half of a DevExpress ribbon form for messages: a ribbon with close, new,
' delete and reply buttons, a navigation bar with inbox and outbox items, and a tab control with
' inbox and outbox pages holding grid controls and grid views. The constructor builds the controls
' through InitializeComponent, and Dispose frees the component container before the base form is
' released.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports ObneZo.CalbeTra.CommGl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Message
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents nbcMessage As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgMain As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nbiInbox As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nbiOutbox As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpInbox As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpOutbox As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcInbox As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvInbox As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcOutbox As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvOutbox As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiMessageNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiReplayMsg As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Not created here, so it stays Nothing until some code assigns it.
    ''' </summary>
    Private ColString As Microsoft.VisualBasic.Collection
    Private bolOk As Boolean = False

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent runs, so nothing may touch them
    ''' before that call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization, and only
        ' if the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form's own resources are still released.
        MyBase.Dispose(disposing)
    End Sub
End Class
