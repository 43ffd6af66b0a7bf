' Declares the controls of a DevExpress ribbon form: a ribbon with pages, groups and bar buttons,
' two group controls, a grid with its grid view, custom ObraBex number, text and checkbox editors,
' and two SVG image collections. The constructor builds these controls through
' InitializeComponent. Dispose then releases the components container before handing off to the
' base form. Two private fields hold extra per-instance state.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports ObraBex.ucNumber
Imports ObraBex.ucMemo
Imports ObraBex.ucText
Imports ObraBex.ucCheckbox
Imports ObraBex.ucCombobox
Imports DevExpress.XtraBars.Docking
Imports JalviVia.C_GridView_Menu
Imports DevExpress.Utils
Imports LanreTo
Imports CalbeTra

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_NATIONEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the fields WithEvents means assigning a control to one of them attaches any
    ''' matching Handles clauses in the class, and replacing the field detaches them; the fields
    ''' stay Nothing until assigned.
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
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLdNr As ObraBex.ucNumber
    Friend WithEvents ucnId As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurzNational As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcNationen As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvNationen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctKurzInternational As ObraBex.ucText
    Friend WithEvents uccEU As ObraBex.ucCheckbox
    Friend WithEvents uccInLand As ObraBex.ucCheckbox
    Friend WithEvents uctTLD As ObraBex.ucText
    Friend WithEvents uctIOC As ObraBex.ucText
    Friend WithEvents ucnNumerisch As ObraBex.ucNumber
    ''' <summary>
    ''' These are DevExpress SvgImageCollection components, so each field holds a set of vector
    ''' images rather than a single picture.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Neither field is set by the constructor, so they start as False and Nothing; code that reads
    ''' gvMenu must allow for Nothing until something assigns it.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private gvMenu As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent has to run before any control field is touched, because until then every
    ''' field above is Nothing and using one would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning an explicit Dispose
        ' rather than finalization; components may be Nothing if no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the RibbonForm still releases its window handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
