' Builds the map form's POI and GEO overlays, point list and a string collection loaded at
' construction, exposes the map control held by ucMap, and stores the startup flags.
Imports System.ComponentModel
Imports ZenroRa

Partial Public Class F_BM_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMapDx As DevExpress.XtraBars.BarAndDockingController

    Private olPOI As New GMap.NET.WindowsForms.GMapOverlay("POI")
    Private olGeo As New GMap.NET.WindowsForms.GMapOverlay("GEO")
    Private lPoints As New List(Of C_GmapPoint)
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "311,205,1111,1160,1240,1296,2046,2010,567,1842", "")

    ''' <summary>
    ''' Reads ucMap.Map on every access instead of caching it.
    ''' </summary>
    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    Public Sub New(ByVal pRunAsAistent As Boolean)
        InitializeComponent()
        bolRunAsAistent = pRunAsAistent
    End Sub

    ''' <summary>
    ''' Hidden stops the designer from serializing this write-only flag into generated code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property StartWithOverview As Boolean
        Set(value As Boolean)
            _startOverview = value
        End Set
    End Property

End Class
