Partial Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcVertrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents bbiTAAssistent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents beiLieferInterval As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riLiferInverval As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents rpgPlan As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAutoAssistent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiANAssistent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gvVertrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sccMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccSubData As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcControlsMill As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcControlsHarm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMill As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMill As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcControlsHS As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchHS As ObraBex.ucHelp
    Friend WithEvents gcHarm As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHarm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btgsColHarmExpand As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents rpgHarm As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ucnBetriebTimeBis As ObraBex.ucNumber
    Friend WithEvents ucnTimeslot As ObraBex.ucNumber
    Friend WithEvents ucnBetriebTimeVon As ObraBex.ucNumber
    Friend WithEvents bbiHarmCopyLastWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHarmCopyWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sccHarmonogram As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcHarmPercent As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHarmPercent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvDetail As DevExpress.XtraGrid.Views.Grid.GridView
End Class
