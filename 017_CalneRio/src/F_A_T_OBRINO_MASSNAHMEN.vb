' Declares the fields of a DevExpress ribbon form: ribbon pages and groups, bar buttons, group
' panels, editor controls, a data grid with its view, and two SVG image collections. The
' constructor runs InitializeComponent, and Dispose releases the designer's component container
' before handing off to the base form.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Imports CalbeTra
Imports JalviVia
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_OBRINO_MASSNAHMEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets procedures in the class attach to these controls' events through Handles
    ''' clauses, and Friend makes them reachable from elsewhere in the same assembly.
    ''' </summary>
    Friend WithEvents rcTabelle As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents rpgAktionen As RibbonPageGroup
    Friend WithEvents rsbTbl As RibbonStatusBar
    Friend WithEvents bbiNeu As BarButtonItem
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiLoschen As BarButtonItem
    Friend WithEvents rpgExport As RibbonPageGroup
    Friend WithEvents rpgClose As RibbonPageGroup
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents rpExport As RibbonPage
    Friend WithEvents gcForm As GroupControl
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents uccTabelleUnzulassig As ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ucNumber
    Friend WithEvents ucnTabelleID As ucNumber
    Friend WithEvents uctTabelleLang As ucText
    Friend WithEvents uctTabelleKurz As ucText

    Friend WithEvents uccTabelleStandart As ucCheckbox
    ''' <summary>
    ''' The grid control hosts gvData as its view.
    ''' </summary>
    Friend WithEvents gcData As GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ucText
    Friend WithEvents uccIstSonst As ucCheckbox
    Friend WithEvents uccIstKaefer As ucCheckbox
    Friend WithEvents uccIstPflege As ucCheckbox
    Friend WithEvents uccIstPflanz As ucCheckbox
    Friend WithEvents uccIstHolz As ucCheckbox
    ''' <summary>
    ''' These two collections hold SVG images at two sizes.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Both flags start as False, the default for a Boolean field.
    ''' </summary>
    Private isChange As Boolean
    Private isReadOnly As Boolean

    ''' <summary>
    ''' gvMem stays Nothing until something assigns it.
    ''' </summary>
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because the control fields are Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, where disposing is True. On
        ' the finalizer path, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the RibbonForm still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

#Region ""

#End Region ' ""

#Region "Eventbehandlungen"

#End Region ' "Eventbehandlungen"

End Class
