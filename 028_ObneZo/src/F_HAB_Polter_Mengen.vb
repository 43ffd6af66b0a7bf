Imports LanviVo
Imports ObraBex
Imports WfpLocCore

Partial Public Class F_HAB_Polter_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcHAB_Mengen As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcHAB_Mengen As DevExpress.XtraBars.BarAndDockingController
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

    Private IdPolter As Integer

    ''' <summary>
    ''' Shows the volumes and costs of one pile in a modal dialog. pReadOnly only decides whether
    ''' the refresh button can be used.
    ''' </summary>
    Public Function Run(ByVal pIdPolter As Integer, ByVal pReadOnly As Boolean) As Boolean
        Dim rc As Boolean = False
        ' The pile id is stored before RefreshData and ShowDialog, so code running later in this
        ' instance sees the current pile.
        IdPolter = pIdPolter

        C_Loc.LoadFormStrings(Me, True)

        Dim FA As New CalneRio.C_FormAction(Me)
        FA.InitCustomActionMenu()

        ' The data is loaded once before the dialog opens, so the fields are already filled when
        ' it appears.
        RefreshData()
        ' The initial load above runs even when pReadOnly is True. Only later manual refreshes
        ' through this button are blocked.
        bbiAktualisieren.Enabled = Not (pReadOnly)

        C_Position.LoadFormDX(Me)

        ' ShowDialog is modal, so Run does not return until the form is closed. All loading and
        ' enabling must therefore happen before this call.
        ShowDialog()

        Return rc
    End Function
End Class
