' Declares a DevExpress ribbon form as a designer-generated partial class: it holds the ribbon,
' its page groups and buttons, a group control and many input controls for text, numbers, lookups,
' rich text, checkboxes and dates, plus a few private state fields. The constructor builds every
' control through InitializeComponent, and the Dispose override releases the container those
' controls are registered in before the base form tears down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Maschinenbuch
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these controls WithEvents lets any method in the class handle their events with a
    ''' Handles clause, with no manual AddHandler, and rewires the handlers whenever a field is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents rcMaschinenbuch As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchKLRLohnarten As ObraBex.ucHelp
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uctPolizKennz As ObraBex.ucText
    Friend WithEvents uctFahrgestNum As ObraBex.ucText
    Friend WithEvents ucnSatz As ObraBex.ucNumber
    Friend WithEvents ucnAnschaffJahr As ObraBex.ucNumber
    Friend WithEvents ucnNutzungsdauer As ObraBex.ucNumber
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uchACL As ObraBex.ucHelp
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents lcEur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchWarenkatalog As ObraBex.ucHelp
    Friend WithEvents uchAdr As ObraBex.ucHelp
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccStartStop As ObraBex.ucCheckbox
    Friend WithEvents uctFreitext3 As ObraBex.ucText
    Friend WithEvents uctFreitext2 As ObraBex.ucText
    Friend WithEvents uctFreitext1 As ObraBex.ucText
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents uchKostentraeger As ObraBex.ucHelp

    ''' <summary>
    ''' With no explicit initializer, IdMaschinenbuch starts at 0 and IdGeoPosition starts as
    ''' Nothing, so code that reads them before assignment must allow for those defaults.
    ''' </summary>
    Private bolReadOnly As Boolean = False
    Private IdMaschinenbuch As Integer
    Private bolChange As Boolean = False
    Private IdGeoPosition As String

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents field above refers to a created
    ''' control before any handler or caller touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check covers a form whose component container was never created, and managed
        ' components are released only on explicit disposal, not from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the form's own window
        ' resources are freed in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
