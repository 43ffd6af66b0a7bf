' Declares the fields of a ribbon form: ribbon pages, groups and buttons, a grid with its view,
' the ObraBex input controls, and two SVG image collections. Because the fields are WithEvents,
' any Handles clauses in the partial class are attached when InitializeComponent assigns them. The
' constructor builds the form, and Dispose releases the component container before the base form
' cleans up.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.CompilerServices
Imports JalviVia

<DesignerGenerated()>
Partial Public Class F_A_T_MWST
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' Container for non-visual components; it can stay Nothing, which is why Dispose checks it
	''' before use.
	''' </summary>
	Private components As IContainer
	Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
	Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
	Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
	Friend WithEvents gcForm As GroupControl
	Friend WithEvents gcMain As GroupControl
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnProzent As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents gcMwst As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMwst As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents ucrTextbaustein As ObraBex.ucRTF
    Friend WithEvents uctSteuercode As ObraBex.ucText
    Friend WithEvents uchNationen As ObraBex.ucHelp
    Friend WithEvents uccIstAugangsRechnung As ObraBex.ucCheckbox
	Friend WithEvents svgImageSmall As SvgImageCollection
	Friend WithEvents svgImageLarge As SvgImageCollection
	Friend WithEvents uctSteuerGutschriften As ObraBex.ucText

    ''' <summary>
    ''' Per-instance flag that starts as False, the Boolean default, until other code in the class
    ''' sets it.
    ''' </summary>
    Private bolReadonly As Boolean
    ''' <summary>
    ''' Stays Nothing until other code in the class assigns it.
    ''' </summary>
    Private gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent has to run first, so the WithEvents fields hold their controls before
    ''' any other code reads them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and managed objects must not
        ' be touched on that path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, even when components is Nothing, so the base form always releases
        ' its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
