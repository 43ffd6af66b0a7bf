' Declares the controls of a ribbon form holding a group control, a custom user control and two
' SVG image collections, plus fields for a change flag and two field lists. The constructor builds
' the controls through InitializeComponent, and Dispose frees the components container before the
' base form cleans up.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Api
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraEditors
Imports DevExpress.Skins

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Public Class F_BRIRIVO_BM_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so the container is left
        ' alone; it is Nothing if no component was ever added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the form's own resources are released even without a container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to the events of these fields.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahlFields As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschenAlles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbfrageAnzeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents bsiInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucBM As ucBRIRIVO_ControlsBM
    Friend WithEvents bbiSerienAnderungSend As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' A class-level Dim is Private and starts as False.
    ''' </summary>
    Dim bolChange As Boolean = False

    ''' <summary>
    ''' ReadOnly fixes only the reference; the list's contents can still change.
    ''' </summary>
    Private ReadOnly arlFields As New ArrayList
    Private arlUnlockFileds As ArrayList = New ArrayList
    ''' <summary>
    ''' Read once when the form is created, before InitializeComponent runs, so later skin changes
    ''' do not update it.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
