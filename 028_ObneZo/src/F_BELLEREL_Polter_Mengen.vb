' Declares a DevExpress ribbon window that shows a large set of numeric values in ucNumber
' editors, along with its ribbon, status bar, help panels and SVG image collections. The
' constructor calls InitializeComponent before anything else, so every control field below is set
' up before any other code in the class runs. Most numeric editors come in pairs: a plain name and
' the same name ending in 2. Dispose releases the shared components container first and then hands
' off to the base form.
Imports ObneZo.WfpAppControl.Control
Imports ValvaLia.Reg
Imports JalviVia.Helper
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObraBex
Imports DevExpress.XtraEditors.Filtering.Templates
Imports ObneZo.WfpAppControl.Dto
Imports ObneZo.WfpAppControl.DbAccess
Imports CalbeTra
Imports JalviVia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BELLEREL_Polter_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents on each control field lets methods of this class attach to the control's
    ''' events with Handles clauses. Friend also lets other code in the same assembly reach the
    ''' control directly.
    ''' </summary>
    Friend WithEvents rcBELLEREL_Mengen As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents badcBELLEREL_Mengen As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcErfassungDatei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchMe2 As ObraBex.ucHelp
    ''' <summary>
    ''' Each ucNumber editor holds one value. A field whose name ends in 2 pairs with the unsuffixed
    ''' field of the same name, while ucnUFAKT_KUBATUR and ucnLAGERWERT_EUR have no partner.
    ''' </summary>
    Friend WithEvents ucnUFAKT_KUBATUR As ObraBex.ucNumber
    Friend WithEvents ucnURSPRUNG_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnFREI2_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnFREI1_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnVERKAUF_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnGEMELDET_RESTMANGE2 As ObraBex.ucNumber
    Friend WithEvents ucnVERFUEGBAR_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnLAGER_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnLIEFERSCHEIN_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnDISPO_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnFREI3_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnFREI2_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnFREI1_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnVERKAUF_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnGEMELDET_RESTMANGE As ObraBex.ucNumber
    Friend WithEvents ucnVERFUEGBAR_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnLAGER_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnLIEFERSCHEIN_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnDISPO_MENGE As ObraBex.ucNumber
    Friend WithEvents ucnDPR_EINKAUF2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_EINKAUF As ObraBex.ucNumber
    Friend WithEvents ucnDPR_VERKAUF2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_VERKAUF As ObraBex.ucNumber
    Friend WithEvents uchMe4 As ObraBex.ucHelp
    Friend WithEvents uchMe3 As ObraBex.ucHelp
    Friend WithEvents ucnURSPRUNG_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnFREI3_MENGE2 As ObraBex.ucNumber
    Friend WithEvents ucnLAGERWERT_EUR As ObraBex.ucNumber
    Friend WithEvents ucnDPR_GESAMT_LAGER2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_GESAMT_LAGER As ObraBex.ucNumber
    Friend WithEvents ucnDPR_DL3_SONST2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_DL3_SONST As ObraBex.ucNumber
    Friend WithEvents ucnDPR_DL2_SONST2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_DL2_SONST As ObraBex.ucNumber
    Friend WithEvents ucnDPR_DL1_SONST2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_DL1_SONST As ObraBex.ucNumber
    Friend WithEvents ucnDPR_RUECKUNG2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_RUECKUNG As ObraBex.ucNumber
    Friend WithEvents ucnDPR_EINSCHLAG2 As ObraBex.ucNumber
    Friend WithEvents ucnDPR_EINSCHLAG As ObraBex.ucNumber

    ''' <summary>
    ''' Dim in a class body makes this field Private. It starts at 0 until code in the class assigns
    ''' it.
    ''' </summary>
    Dim IdPolter As Integer

    ''' <summary>
    ''' Code that runs before InitializeComponent would find the control fields still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, when disposing is True. A finalizer
        ' call passes False, and a Nothing container means nothing was registered.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, after the child components, so the form's own
        ' resources are freed last.
        MyBase.Dispose(disposing)
    End Sub
End Class
