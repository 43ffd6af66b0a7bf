' Partial ribbon form class that declares the form's editors: help lookups, text, number and time
' fields, plus a ribbon button and two SVG image collections. It also holds per-instance state: a
' change flag, two field lists and a collection of localized strings. Field initializers run
' before the constructor body, so this state exists before InitializeComponent builds the
' controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uchLogistikansprechpartner As ObraBex.ucHelp
    Friend WithEvents uchTransporteur As ObraBex.ucHelp
    Friend WithEvents uchLieferant As ObraBex.ucHelp
    Friend WithEvents uchEinkaufer As ObraBex.ucHelp
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents uchBereitsmeldungNr As ObraBex.ucHelp
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents uchAbholadresse As ObraBex.ucHelp
    Friend WithEvents teDatumBis As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents teDatumVon As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents uchVertragKunde As ObraBex.ucHelp
    Friend WithEvents uctVertragKundeNr As ObraBex.ucText
    Friend WithEvents uctVertragKVNr As ObraBex.ucText
    Friend WithEvents uchVertragTransport As ObraBex.ucHelp
    Friend WithEvents uctVertragTranspNr As ObraBex.ucText
    Friend WithEvents uchAuftrag As ObraBex.ucHelp
    Friend WithEvents uctAuftragNr As ObraBex.ucText
    Friend WithEvents uctLieferantenProjekt As ObraBex.ucText
    Friend WithEvents uctTransportbedarf As ObraBex.ucText
    Friend WithEvents uctBeschrankungen As ObraBex.ucText
    Friend WithEvents uchJALVEVIAKonfig As ObraBex.ucHelp
    Friend WithEvents bbiSerienAnderungSend As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchRestMengeEinheit As ObraBex.ucHelp
    Friend WithEvents ucnRestmenge As ObraBex.ucNumber

    ''' <summary>
    ''' Starts False for each new form instance.
    ''' </summary>
    Private bolChange As Boolean = False
    ''' <summary>
    ''' Both lists start empty and are untyped ArrayLists, so entries need casting when read back.
    ''' </summary>
    Private arlFields As New ArrayList
    Private arlUnlockFileds As New ArrayList
    ''' <summary>
    ''' Loaded once per form instance from a comma-separated key list spread over three concatenated
    ''' literals; the list must stay one continuous string of comma-separated numbers.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(1, "192, 344, 431, 442, 487, 495, 511, 601, 727, 823, 824, 951," &
        "1419, 1668, 1684, 1695, 1699, 1700, 2249, 2250, 2206, 2207, 2703," &
        "2179, 2191, 2142, 2194, 2195, 2198, 2200, 2201, 2202, 2203, 2204, 2208, 2209, 2211, 2214, 2228, 2229, 2230, 2231, 2232, 2233, 2234, 2235, 2247", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from a finalizer, and then managed components must not be
        ' touched; components stays Nothing if the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
