' Declares the controls of a DevExpress ribbon form. The ribbon has action, export and close
' groups with button items for each export format. The body holds a grid (gcNettotage with view
' gvNettotage) and ObraBex editors such as ucnNettoTage, two Skonto/SkontoTage pairs, uctKurz,
' uctLang and checkboxes. The constructor builds these controls through the designer, and Dispose
' releases the container of non-visual components.
Imports ObraBex
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_NETTOTAGE
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Declaring these fields WithEvents lets methods with Handles clauses attach to the controls,
	''' and assigning a new instance to a field moves those handlers to it.
	''' </summary>
	Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
	Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
	Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents rsbGKL As DevExpress.XtraBars.Ribbon.RibbonStatusBar
	Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiexportToText As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
	Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
	Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
	Friend WithEvents ucnSkontoTage2 As ObraBex.ucNumber
	Friend WithEvents ucnSkonto2 As ObraBex.ucNumber
	Friend WithEvents ucnSkonto1 As ObraBex.ucNumber
	Friend WithEvents ucnSkontoTage1 As ObraBex.ucNumber
	Friend WithEvents ucnNettoTage As ObraBex.ucNumber
	Friend WithEvents ucnNummer As ObraBex.ucNumber
	Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
	Friend WithEvents ucnLDNR As ObraBex.ucNumber
	Friend WithEvents ucnID As ObraBex.ucNumber
	Friend WithEvents uctLang As ObraBex.ucText
	Friend WithEvents uctKurz As ObraBex.ucText
	Friend WithEvents uccStandart As ObraBex.ucCheckbox
	Friend WithEvents gcNettotage As DevExpress.XtraGrid.GridControl
	Friend WithEvents gvNettotage As DevExpress.XtraGrid.Views.Grid.GridView
	Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
	Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

	''' <summary>
	''' This is private state that the designer does not set. As a Boolean it starts False, and
	''' gvMem starts Nothing until it is assigned.
	''' </summary>
	Private bolReadOnly As Boolean
	Private gvMem As C_GridView_Menu

	''' <summary>
	''' The controls are created by InitializeComponent, so any code added to the constructor must
	''' come after this call to find the fields filled.
	''' </summary>
	Public Sub New()
		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' disposing is True only on an explicit Dispose call, so on the finalizer path the
		' container is left untouched. components is Nothing when no container-tracked component
		' was added.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' This runs on both paths, so the base form always releases its own resources.
		MyBase.Dispose(disposing)
	End Sub

End Class
