' Declares the controls and state of a ribbon form that shows strings in a grid
' (gcString/gvString), with a radio group rgCountry, edit/save/cancel/close buttons, print preview
' and export buttons for several file formats. Dispose releases the designer's component container
' before the base form tears itself down, and the constructor builds every declared control
' through InitializeComponent.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports LanreTo


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_STRINGS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose; it stays Nothing when the
        ' designer added no components, and the check avoids a null call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released after the
        ' container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls with Handles clauses, and the
    ''' handlers rebind whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents rcStrings As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbString As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXlS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcStrings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgCountry As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gcString As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvString As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection


#Region " Member "
    ''' <summary>
    ''' This initializer runs when the instance is created, before the constructor body calls
    ''' InitializeComponent, so it holds the default look and feel's skin as of that moment.
    ''' </summary>
    Dim currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    ''' <summary>
    ''' This starts as False until code sets it.
    ''' </summary>
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' This stays Nothing until it is assigned.
    ''' </summary>
    Private gvMem As JalviVia.C_GridView_Menu


#End Region ' Member

#Region " Allgemeine Definitionen "

#Region " Konstruktor/Destruktor "

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents fields hold live controls before
    ''' any other code touches them.
    ''' </summary>
    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()


    End Sub

#End Region ' Konstruktor/Destruktor

#End Region ' Allgemeine Definitionen


End Class
