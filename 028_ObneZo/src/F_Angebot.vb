' Holds the designer-declared part of a DevExpress ribbon form, together with the state fields the
' rest of the class shares. Dispose releases the designer's component container before handing off
' to the base form. The fields cover ribbon buttons, pages and groups, widget row definitions, SVG
' image collections, two integer IDs, a read-only flag, a change flag, embedded user-control
' references, the string KatTyp and a C_WidgetView reference.
Imports System.Data.Common
Imports DevExpress.Characters
Imports DevExpress.Portable
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraPrinting.DataAwareExport

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Angebot
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The container is released only when disposing is true, meaning an explicit Dispose
		' rather than finalization; the null check covers the case where no component was ever
		' added.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base call runs whether or not the container existed, so the form's own resources are
		' always released.
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Declaring these with WithEvents lets Handles clauses elsewhere in the class attach to them,
	''' and assigning a new object to a field moves those handlers to it.
	''' </summary>
	Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
	Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
	Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
	Friend WithEvents RowDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
	Friend WithEvents RowDefinition5 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
	Friend WithEvents RowDefinition6 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
	Friend WithEvents bbiPreise As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
	Friend WithEvents rpgExportRep As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents bbiReportPreview As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
	Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiModel_Spalten As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
	Friend WithEvents bbiZusTxt1Delete As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiZusTxt2Delete As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiAbschlagDelete As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
	Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
	Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup

	''' <summary>
	''' Both IDs start at 0 until the class assigns them.
	''' </summary>
	Private IdAngebotKopf, IdVertragKopf As Integer
	Private bolReadOnly As Boolean

	''' <summary>
	''' Unlike the other state fields, this flag is Public, so code outside the form can read and
	''' reset it.
	''' </summary>
	Public bolChange As Boolean
	Private objKunde As ucKunde
	Private objKopfInfo As ucAngebotKopf_info
	Private objVertragInfo As ucVertrag_info
	Private objArtikelEdit As ucArtikel_edit
	Private objHolzInfo As ucAngebotHolz_info
	Private objPDFDocuments As ucAngebotDocuments
	Private objAbschlagInfo As ucAngebotAbschlag_info
	Private objZusTextRTF1Info As ucZusTextRTF_info
	Private objZusTextRTF2Info As ucZusTextRTF_info
	Private KatTyp As String
	Private clVW As C_WidgetView
End Class
