' Declares the controls and state of a DevExpress ribbon form whose body is a group control
' holding a ucBRIRIVO_ControlsALB control, with close and special-action buttons on the ribbon and
' a status bar. The constructor calls InitializeComponent, and Dispose releases the component
' container together with the form.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_Anliefer_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls through Handles clauses.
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
    Friend WithEvents ucALB As ucBRIRIVO_ControlsALB
    Friend WithEvents bbiSerienAnderungSend As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Variables and Properties"

    ''' <summary>
    ''' Starts as False for each new form instance.
    ''' </summary>
    Private bolChange As Boolean = False
    ''' <summary>
    ''' ReadOnly fixes only the list reference, so items can still be added or removed.
    ''' </summary>
    Private ReadOnly arlFields As New ArrayList
    Private arlUnlockFileds As New ArrayList

    ''' <summary>
    ''' Field initializers run before the constructor body, so this skin and ColString are already
    ''' set when InitializeComponent runs.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(1, "431", "")

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container was created, and this check avoids a null
        ' reference in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether disposing is True or False, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
