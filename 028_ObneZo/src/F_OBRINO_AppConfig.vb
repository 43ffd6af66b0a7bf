' Declares the controls and fields of a DevExpress ribbon form: ribbon buttons for editing,
' saving, closing and exporting, a tab control with six pages, a header group with name, colour
' picker and user grid, and five instances of one user control. Two private fields hold a change
' flag and a collection. The constructor only runs InitializeComponent, and Dispose releases the
' component container before handing off to the base form.
Imports System.Net.NetworkInformation
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports GMap.NET
Imports Microsoft.VisualBasic.CallType
Imports ObraBex.SharedMethods

Imports CalbeTra
Imports ObneZo.MidetorComm
Imports CalbeTra.IniFile
Imports CalbeTra.SharedTypes
Imports JalviVia.SharedMethods

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_OBRINO_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcData As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpConfig As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpHE As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgKonfig As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents xtpPFLEGE As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpPFLANZ As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpKAEF As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpSONST As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bsiConfig As DevExpress.XtraBars.BarSubItem
    Friend WithEvents gcKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents lcFarbeHaupt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cpeFarbeHaupt As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents gcUsers As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvUsers As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' ucHE through ucSONST are all of type ucOBRINO_AppConfig, so any change to that user control
    ''' affects all five tab pages at once.
    ''' </summary>
    Friend WithEvents ucHE As ucOBRINO_AppConfig
    Friend WithEvents ucPFLEGE As ucOBRINO_AppConfig
    Friend WithEvents ucPFLANZ As ucOBRINO_AppConfig
    Friend WithEvents ucKAEF As ucOBRINO_AppConfig
    Friend WithEvents ucSONST As ucOBRINO_AppConfig
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Starts as False, the default for Boolean fields, until code assigns it.
    ''' </summary>
    Private bolChange As Boolean
    ''' <summary>
    ''' Starts as Nothing because neither the declaration nor the constructor creates an instance,
    ''' so code must assign it before reading from it.
    ''' </summary>
    Private ColString As Collection

#Region "Konstruktor"
    ''' <summary> 
    ''' Standard-Konstruktor ohne Parameter
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' This attribute makes the debugger step over the method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, where disposing is True, and
        ' only if it exists; a finalizer call skips this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False, so the form's own cleanup happens
        ' on every path.
        MyBase.Dispose(disposing)
    End Sub

End Class
