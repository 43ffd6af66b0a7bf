' Partial ribbon form that declares the form's controls and private state, and releases its
' component container when the form is disposed.
Imports DevExpress.XtraBars.Ribbon.Drawing
Imports ObneZo.DB.ClassDB
Imports ObneZo.DB.ModError
Imports ObneZo.DB.ModSystem
Imports ObneZo.DXhelper
Imports ObneZo.DXhelper.AllgemeineRoutinen
Imports ObneZo.ModGlobalFunctions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PdfNavigationRibbonPageGroup1 As DevExpress.XtraPdfViewer.Bars.PdfNavigationRibbonPageGroup
    Friend WithEvents PdfZoomRibbonPageGroup1 As DevExpress.XtraPdfViewer.Bars.PdfZoomRibbonPageGroup
    Friend WithEvents PdfBarController1 As DevExpress.XtraPdfViewer.Bars.PdfBarController
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents sccBaumart As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccStandort As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccPlanung As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccVollzug As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdFBW_Kopf As Integer
    Private IdAdrWaldbesitzer As Integer
    Private IdAdrWBFBG As Integer
    Private bolModal As Boolean
    Private bolReadOnly As Boolean
    Private dtQuasator As DataTable
    ''' <summary>
    ''' GMap.NET overlays are layers of markers, routes and polygons drawn on a map control; the two
    ''' are kept separate here.
    ''' </summary>
    Private goWO As GMap.NET.WindowsForms.GMapOverlay
    Private goGEM As GMap.NET.WindowsForms.GMapOverlay

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose passes disposing as True, so managed components are released
        ' there and not from the finalizer; components stays Nothing when no designer component
        ' needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base ribbon form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
