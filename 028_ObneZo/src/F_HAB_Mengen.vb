' A DevExpress ribbon form declares a set of quantity input controls and cleans up its components
' when it is disposed. The constructor only calls InitializeComponent, and the WithEvents control
' fields below are all declared here. Three private fields keep state for each form instance: a
' read-only flag, an integer Id and a TimberCalculator created together with the form.
Imports DevExpress.XtraBars.Ribbon
Imports ObraBex
Imports MidetorNGcHAB


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HAB_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private bolReadOnly As Boolean
    Private IdHab As Integer
    ''' <summary>
    ''' The TimberCalculator is created when the form is constructed, and because the field is
    ''' ReadOnly the reference cannot be reassigned after construction.
    ''' </summary>
    Private ReadOnly cl_HabDll As New WfpTimber.TimberCalculator

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only when disposing is True and a container exists.
        ' MyBase.Dispose runs on every call, whether or not disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcHAB_Mengen As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Each ToggleSwitch is declared next to a UFakt and a Menge ucNumber with the same suffix.
    ''' This gives six parallel groups: MWH, Lutro, Atto, SRM, RM and Transp.
    ''' </summary>
    Friend WithEvents tsMWH As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnUFaktMWH As ObraBex.ucNumber
    Friend WithEvents tsLutro As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnUFaktLutro As ObraBex.ucNumber
    Friend WithEvents tsAtto As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnUFaktAtto As ObraBex.ucNumber
    Friend WithEvents tsSRM As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnUFaktSRM As ObraBex.ucNumber
    Friend WithEvents ucnMengeMWH As ObraBex.ucNumber
    Friend WithEvents ucnMengeLutro As ObraBex.ucNumber
    Friend WithEvents ucnMengeAtto As ObraBex.ucNumber
    Friend WithEvents ucnMengeSRM As ObraBex.ucNumber
    Friend WithEvents tsRM As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents lcManuelleEingabe As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnUFaktRM As ObraBex.ucNumber
    Friend WithEvents ucnMengeRM As ObraBex.ucNumber
    ''' <summary>
    ''' The controls declared after this group are single value fields (ucNumber and ucHelp) rather
    ''' than toggle groups.
    ''' </summary>
    Friend WithEvents gcErfassungDatei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcWasserGehaltPerc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcTrockenPerc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnWasserGehalt As ObraBex.ucNumber
    Friend WithEvents ucnTrocken As ObraBex.ucNumber
    Friend WithEvents uchRindenkennz As ObraBex.ucHelp
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents ucnKubatur As ObraBex.ucNumber
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents ucnLaenge As ObraBex.ucNumber
    Friend WithEvents uchGkl As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents ucnStammNr As ObraBex.ucNumber
    Friend WithEvents tsTransp As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnUFaktTransp As ObraBex.ucNumber
    Friend WithEvents ucnMengeTransp As ObraBex.ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
End Class
