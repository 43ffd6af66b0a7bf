' Declares the design-time side of a ribbon-equipped user control: a ribbon with its pages, groups
' and buttons, plus a grid with its view and two SVG image collections, all held as WithEvents
' fields so handlers elsewhere in the class can attach through Handles clauses. The class
' implements IAdrTabControls, so it exposes that interface's four events and keeps private state
' fields. Disposal releases the designer's component container before handing off to the base
' control.
Imports DevExpress.Pdf
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Commands
Imports System.Diagnostics
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports System.ServiceProcess
Imports DevExpress.XtraPdfViewer


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTabDokumente
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on each designer field lets any partial part of this class bind handlers with a
    ''' Handles clause instead of AddHandler; reassigning a field moves those bindings to the new
    ''' object.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' The grid control and its GridView are separate objects, so grid behaviour is configured on
    ''' gvDokumente and hosting or layout on gcDokumente.
    ''' </summary>
    Friend WithEvents gcDokumente As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDokumente As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Small and large SVG collections are kept apart so items at each size can draw from their own
    ''' image set.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem

#Region "Declarations"

#Region "Private"

    ''' <summary>
    ''' Value fields start at their defaults (0, False, Nothing) until code assigns them; these
    ''' declarations set none of them.
    ''' </summary>
    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean

    Private _AdrTab As String
    Private _IsChanged As Boolean

    ''' <summary>
    ''' Each event uses the interface's delegate type and an Implements clause, so a caller holding
    ''' only an IAdrTabControls reference can subscribe; only code inside this class can raise them.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction
    'Formparameter:
    Private frmParameter As C_AdrFormParameter

    ''' <summary>
    ''' Both collections stay Nothing until created, so any use before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private colString As Collection
    Private alOpenFile As ArrayList
#End Region

#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, not during finalization, and only
        ' if the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the control's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
