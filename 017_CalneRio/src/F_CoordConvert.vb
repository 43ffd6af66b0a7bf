' Declares the controls of a ribbon form that shows one position three ways. The first is WGS84
' latitude and longitude in decimal form. The second is WGS84 split into degree, minute and second
' fields. The third is an X/Y coordinate pair with an EPSG help control. The ribbon holds save,
' cancel and coordinates buttons. WithEvents lets handlers in the class bind to these controls
' with Handles clauses.
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports ObraBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_CoordConvert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcColSel As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcWGS84_D As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Decimal WGS84 fields; the degree, minute and second fields below hold the same position
    ''' split into parts.
    ''' </summary>
    Friend WithEvents ucnGeoPositionLng As ObraBex.ucNumber
    Friend WithEvents ucnGeoPositionLat As ObraBex.ucNumber
    Friend WithEvents gcWGS84_GMS As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGeoPositionLng_G As ObraBex.ucNumber
    Friend WithEvents ucnGeoPositionLat_G As ObraBex.ucNumber
    Friend WithEvents gcCoordinateEsrid As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnCoordX As ObraBex.ucNumber
    Friend WithEvents ucnCoordY As ObraBex.ucNumber
    Friend WithEvents ucnGeoPositionLng_S As ObraBex.ucNumber
    Friend WithEvents ucnGeoPositionLng_M As ObraBex.ucNumber
    Friend WithEvents ucnGeoPositionLat_S As ObraBex.ucNumber
    Friend WithEvents ucnGeoPositionLat_M As ObraBex.ucNumber
    Friend WithEvents lcLatG As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLatS As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLngG As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLatM As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLngS As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLngM As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchEPSG As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiKoordinaten As DevExpress.XtraBars.BarButtonItem

#Region "Private Vars"
    ''' <summary>
    ''' Declared without initializers, so both flags start as False and both strings start as
    ''' Nothing.
    ''' </summary>
    Private bolChange, bolReadonly As Boolean
    Private strLatitude, strLongitude As String

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, since every WithEvents
    ''' field is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the components container only on an explicit Dispose, not from the finalizer,
        ' and only when it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form's own resources are released even when there is no
        ' container.
        MyBase.Dispose(disposing)
    End Sub
End Class
