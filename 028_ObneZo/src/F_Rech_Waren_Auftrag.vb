' Partial designer class for a ribbon form. It declares a ribbon with action buttons and a toggle
' switch, a filter group holding ObraBex.ucHelp and ucDate inputs, and a tree list with eleven
' columns inside a group control. Its instance fields, including a collection from LoadColString,
' are set when the form is constructed, before InitializeComponent runs. Disposal releases the
' designer's component container before the base form is disposed.
Imports DevExpress.Pdf.Native.BouncyCastle.Bcpg.OpenPgp
Imports DevExpress.RichEdit.Core
Imports DevExpress.XtraPdfViewer.Ribbon.Internal
Imports DevExpress.XtraPrinting
Imports WfpLocCore.C_Loc
Imports LanreTo.C_SQL
Imports JaldeRio.C_Import
Imports JaldeRio.C_SQLStatements
Imports JaldeRio.Module1

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Rech_Waren_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers bind to their events with Handles clauses.
    ''' </summary>
    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlAK As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn7 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchBetriebsNr As ObraBex.ucHelp
    Friend WithEvents uchProjekt As ObraBex.ucHelp
    Friend WithEvents uchAuftrag_Kopf As ObraBex.ucHelp
    Friend WithEvents ucdBis As ObraBex.ucDate
    Friend WithEvents ucdVon As ObraBex.ucDate
    Friend WithEvents btsi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents TreeListColumn8 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn9 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn11 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents TreeListColumn10 As DevExpress.XtraTreeList.Columns.TreeListColumn

    ''' <summary>
    ''' Both ids start at 0 until something assigns them.
    ''' </summary>
    Dim IdRechKopf As Integer
    Dim IdAauftragKopf As Integer

    ''' <summary>
    ''' No ArrayList is created here, so alRun stays Nothing until it is assigned.
    ''' </summary>
    Dim alRun As ArrayList
    ''' <summary>
    ''' Built once per form instance from fifteen comma-separated keys, with 0 and an empty string
    ''' as the other arguments. ReadOnly only stops the field from being pointed at another
    ''' collection.
    ''' </summary>
    ReadOnly ColString As Collection = LoadColString(0, "315,610,786,344,724,725,1646,1679,1651,1761,2901,2902,3235,3236,1737", "")

    ''' <summary>
    ''' Field initializers such as ColString have already run by the time InitializeComponent is
    ''' called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, and managed components are released only when disposing is
        ' True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form itself is disposed even without a container.
        MyBase.Dispose(disposing)
    End Sub

End Class
