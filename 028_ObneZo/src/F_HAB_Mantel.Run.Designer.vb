Partial Class F_HAB_Mantel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMantel As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents rcVertragMantel As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btsiEdit As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcGesamtstk As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnGesamtstk As ObraBex.ucNumber
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcDm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnDm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents uchStkl As ObraBex.ucHelp
    Friend WithEvents uchGkl As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents uchRindenkennz As ObraBex.ucHelp
    Friend WithEvents ucnKubatur As ObraBex.ucNumber
    Friend WithEvents ucnStk As ObraBex.ucNumber
    Friend WithEvents ucnLaenge As ObraBex.ucNumber
    Friend WithEvents ucnRindeWert As ObraBex.ucNumber
    Friend WithEvents gcMantel As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMantel As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bciSerien As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents uccGkl As ObraBex.ucCheckbox
    Friend WithEvents uccHolzart As ObraBex.ucCheckbox
    Friend WithEvents uccHolzsorte As ObraBex.ucCheckbox
    Friend WithEvents uccStk As ObraBex.ucCheckbox
    Friend WithEvents uccRindeWert As ObraBex.ucCheckbox
End Class
