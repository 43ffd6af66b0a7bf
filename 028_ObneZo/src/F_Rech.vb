' Declares the designer-maintained half of the F_Rech ribbon form: the ribbon pages, groups,
' buttons, toggles and widget-view layout objects it shows, plus private state fields for ids,
' flags and the embedded user controls. Dispose releases the designer's component container and
' then hands off to the base RibbonForm.
Imports DevExpress.XtraReports.UI
Imports CalbeTra
Imports DevExpress.XtraPdfViewer

Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Rech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on the explicit path (disposing is True) and only if the
        ' container was created, because on the finalizer path managed objects must not be
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the RibbonForm still frees its own controls and
        ' handles even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class bind through Handles clauses, and
    ''' assigning a new object to one of these fields moves those handlers to it.
    ''' </summary>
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
    Friend WithEvents bsiRepLieferTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiReportLieferPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKLRSaldo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbschlagszahlung As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A check item keeps a checked state, unlike the neighbouring button items, which only raise
    ''' clicks.
    ''' </summary>
    Friend WithEvents bciAbschlagZahlung As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiAutomAbrech As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditDocument As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSchnelldruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbschlagDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusTxt1Delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusTxt2Delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents tgsEldat As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents rpFunktion As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAuswahlen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiXRechnung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiZusTableHolz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents docHolzCust As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents tgsHolzZusTabelle As DevExpress.XtraBars.BarToggleSwitchItem

    ''' <summary>
    ''' The Integer fields start at 0 and the Boolean flags below start at False until something
    ''' assigns them.
    ''' </summary>
    Private IdRechKopf As Integer
    Private IdVertragKopf As Integer

    Private bolReadOnly As Boolean
    ''' <summary>
    ''' This flag is Public, unlike the other flags, so code outside the form can read or set it.
    ''' </summary>
    Public bolChange As Boolean
    Private istStorned As Boolean

    Private isAbchliessen As Boolean

    ''' <summary>
    ''' These control references are Nothing until assigned.
    ''' </summary>
    Private objKunde As ucKunde
    Private objKopfInfo As ucKopf_info
    Private objVertragInfo As ucVertrag_info
    Private objArtikelEdit As ucArtikel_edit
    Private objHolzCustom As ucHolzZustTable
    Private objHolzInfo As ucHolz_info
    Private objPDFDocuments As ucRechDocuments

    Private objAbschlagInfo As ucAbschlag_info

    ''' <summary>
    ''' Two separate fields of the same control type, so each can hold its own instance.
    ''' </summary>
    Private objZusTextRTF1Info As ucZusTextRTF_info
    Private objZusTextRTF2Info As ucZusTextRTF_info
    Private KatTyp As String
    Private bolLoad As Boolean

    Private clVW As C_WidgetView

    ''' <summary>
    ''' ReadOnly with no initializer, so it can be assigned only in a constructor of this class and
    ''' otherwise stays Nothing.
    ''' </summary>
    Private ReadOnly ColString As Collection

End Class
