' Declares the controls of a DevExpress ribbon form for messages: a ribbon with close,
' new-message, delete and reply buttons, a navigation bar with inbox and outbox entries, and a tab
' control with an inbox grid and an outbox grid. The constructor builds these controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form cleans up.
Imports System.ComponentModel

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList

Imports JalviVia

Imports CalneRio._GlobFunk
Imports CalneRio._GlobObj
Imports CalneRio._GlobSub

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Message
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in this partial class handle these controls' events
    ''' through Handles clauses; each field stays Nothing until InitializeComponent assigns it.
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

#Region "Properties"

    ''' <summary>
    ''' Never assigned here, so it is Nothing until other code creates the collection.
    ''' </summary>
    Private ColString As Collection
    ''' <summary>
    ''' Starts as False for every new instance of the form.
    ''' </summary>
    Private bolOk As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not from the
        ' finalizer, and only if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form can release its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
