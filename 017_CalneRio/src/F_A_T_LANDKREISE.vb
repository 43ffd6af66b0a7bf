' Declares the designer-managed parts of a ribbon form: a ribbon with action and export buttons, a
' data grid with its view, an MVVM context, a group of text, number, check box and help controls,
' and two SVG image collections. The form's components container is released on disposal. Three
' private fields hold form state beside the controls.
Imports DevExpress.Data
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.BaseEdit
Imports DevExpress.XtraEditors.ButtonEdit
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports ObraBex.ucControlHelper
Imports JalviVia
Imports MidetorCommLibCore
Imports MidetorCommConst
Imports CalbeTra
Imports CalbeTra.basCoreFiles
Imports JalviVia.C_GridView_Menu

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_LANDKREISE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose call passes True; components stays Nothing when no designer
        ' component needed a container, so both checks are required before releasing it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs for both True and False so the form's own window handle and child
        ' controls are freed even on the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these fields; assigning a new object
    ''' to one of them moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    ''' <summary>
    ''' gcData is the grid control that shows rows, and gvData is the view whose columns and
    ''' selection define what the user sees in it.
    ''' </summary>
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' MVVMContext is the DevExpress component that links the form's controls and commands to a
    ''' view model.
    ''' </summary>
    Friend WithEvents mvvmContext As DevExpress.Utils.MVVM.MVVMContext
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The ObraBex controls in gcControls are the per-field editors: text, check box, number and
    ''' help lookup.
    ''' </summary>
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleLang As ObraBex.ucText
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    Friend WithEvents uchBUNDESLAND As ObraBex.ucHelp
    Friend WithEvents uchNATIONEN As ObraBex.ucHelp
    ''' <summary>
    ''' Separate small and large SVG collections let ribbon items pick the image size suited to
    ''' their display.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' A Boolean field starts as False until code assigns it.
    ''' </summary>
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' Both fields stay Nothing until code assigns them, so anything using them must run after that
    ''' point.
    ''' </summary>
    Private viewModel As T_LANDKREIS_ViewModel
    Private gvMem As C_GridView_Menu

End Class
