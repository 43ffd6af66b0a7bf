' Declares the designer half of a ribbon form that combines a map control with latitude and
' longitude text fields, a radius number field, a rich-text remark field and a detail grid.
' Private fields keep map overlays, the current marker and a drag flag as shared state across
' calls. The constructor runs InitializeComponent before any control is used.
Imports WfpLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BEVSchnitstelle
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents ucnRadius As ObraBex.ucNumber
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents gcDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Private Member Var:Objects"

    Private bolReadOnly As Boolean

    Private bolManualImp As Boolean = False

    Private gOverlay As GMap.NET.WindowsForms.GMapOverlay
    Private gOverlayPoint As GMap.NET.WindowsForms.GMapOverlay
    Private CurrentMarker As GMap.NET.WindowsForms.GMapMarker
    ''' <summary>
    ''' Being a field, this flag keeps its value between separate event calls while a marker is
    ''' moved.
    ''' </summary>
    Private IsDraggingMarker As Boolean
    ''' <summary>
    ''' Loaded once per form instance from one fixed key list; the field initializer runs before the
    ''' constructor body, and ReadOnly stops the reference from being replaced.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1111, 1160, 1240, 1296,138,5192,5193,5194,5197,5195,5196,3099", "")

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, so it is checked first, and it is released only on an
        ' explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
