' Declares the controls of a designer-built editing user control: a ribbon with action buttons, a
' check item and an edit toggle, group panels, number, text, date, checkbox and help inputs, and a
' grid with its view. It also holds private per-instance state flags and a collection loaded once
' at construction. Its own disposal releases the designer component container before handing off
' to the base class.
Imports DevExpress.XtraBars
Imports ObraBex
Imports CalbeTra

Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucVertragPreisBahn_edit
    Inherits ucBaseVertragPreis_Edit

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handler methods attach to their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents rcVertragPreis As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKopieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btsiEdit As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciEinhAlsVerRechE As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSelektionPreis As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnPreis As ObraBex.ucNumber
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents uctBezeichnung As ObraBex.ucText
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcKmBis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnKMVon As ObraBex.ucNumber
    Friend WithEvents ucnKmBis As ObraBex.ucNumber
    Friend WithEvents gcPreis As DevExpress.XtraGrid.GridControl
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents lcNichtDrucken As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccNichtDrucken As ObraBex.ucCheckbox
    Friend WithEvents gvPreis As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchTransportmittel As ObraBex.ucHelp
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchBahnhof As ObraBex.ucHelp
    Friend WithEvents ucdDatumGultigBis As ObraBex.ucDate
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' These three flags start as False, while bolLoad below starts as True.
    ''' </summary>
    Private bolNew, bolReadOnly, bolChange As Boolean
    Private IdVertragKopf As Integer

    Private bolLoad As Boolean = True
    Private dtBahnDatasource As DataTable

    Private TypKatAdr As String = ""
    ''' <summary>
    ''' The initializer runs once per instance, after the base constructor and before
    ''' InitializeComponent in New. ReadOnly prevents the reference from being reassigned later,
    ''' though the collection's contents can still change.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "752,2879,1385,3600,1011", "")

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because each field stays
    ''' Nothing until it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization and managed objects must not
        ' be touched. The container can also be Nothing if no component needed one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class releases its own resources after this class has released the container.
        MyBase.Dispose(disposing)
    End Sub
End Class
