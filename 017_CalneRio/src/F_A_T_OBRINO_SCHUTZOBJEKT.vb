' Declares the fields and disposal logic of a DevExpress ribbon form that pairs a data grid with a
' panel of editor controls. The ribbon holds action buttons, a group of buttons named for file
' formats, a print-preview button and a close button. All controls are WithEvents fields, filled
' in by InitializeComponent, which the constructor calls. Two Boolean flags and a C_GridView_Menu
' reference hold state shared by the rest of the partial class.
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports JalviVia
Imports JalviVia.C_GridView_Menu
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_OBRINO_SCHUTZOBJEKT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in other parts of this partial class attach to these ribbon
    ''' items with Handles clauses.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbTbl As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    ''' Two group controls serve as containers: one for the ObraBex editor controls and one for the
    ''' grid.
    ''' </summary>
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' The grid control shows its rows through this GridView, so row events belong to gvData.
    ''' </summary>
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents uchMassnahmenart As ObraBex.ucHelp
    Friend WithEvents uctTabelleLang As ObraBex.ucRTF
    ''' <summary>
    ''' Separate small and large SVG image collections supply icons at the two sizes that ribbon
    ''' items use.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' bolChange is explicitly False, while bolReadOnly gets the Boolean default, which is also
    ''' False.
    ''' </summary>
    Private bolChange As Boolean = False
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' The field is not assigned here, so it stays Nothing until other code sets it.
    ''' </summary>
    Private gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field above stays
    ''' Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only checked when disposing is True, so this path runs only on explicit
        ' Dispose and never during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when there is no components container, so the form's own
        ' resources are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
