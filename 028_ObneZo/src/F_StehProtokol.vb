' Partial half of a ribbon form that declares its editors, map, split container, report popup and
' ribbon items, plus the record id, change/read-only flags and map overlay state the rest of the
' form works with; the constructor builds the controls and Dispose releases the designer's
' component container.
Imports DevExpress.XtraBars

Imports ObraBex
Imports GalleZa
Imports ZenroRa
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new instance moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents uchProjekt As ObraBex.WfpHelpEdit
    Friend WithEvents sccSpliter As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents uctGeoLat As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoLong As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoPositionLong As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoPositionLat As ObraBex.MidetorTextEdit
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents uchAuftragKopf As ObraBex.WfpHelpEdit
    Friend WithEvents uchFWJ As ObraBex.WfpHelpEdit
    Friend WithEvents uchACLorg As ObraBex.WfpHelpEdit
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uchObrinoMassnahme As ObraBex.WfpHelpEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents xscKopf As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucnStammNr As ObraBex.MidetorNumberEdit

#Region "Fields..."
    ''' <summary>
    ''' Loaded during construction, before InitializeComponent runs, so it is already available when
    ''' the controls are built.
    ''' </summary>
    ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1299,1874,1875", "")

    Private IdStehProtokolKopf As Integer
    Private bolChange As Boolean
    Private bolReadOnly As Boolean

    Private ChangeInRefresh As Boolean
    Private goPOI As GMap.NET.WindowsForms.GMapOverlay
    Private CurrentMarker As GMap.NET.WindowsForms.GMapMarker
    Private IsDraggingMarker As Boolean

#End Region

    ''' <summary>
    ''' The WithEvents controls stay Nothing until InitializeComponent creates them, so any setup
    ''' that touches them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the managed container is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs even when components is Nothing, so the ribbon form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
