Partial Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcHAB_Rech_Data As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcHAB_Rech_Data As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents gcHabdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDef_Stamm As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDef_Stamm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents riceKunde As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents riceVertrag As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpListe As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLos As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpPolter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpStamm As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcLosdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLosdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcPolterdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPolterdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDef_Liste As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDef_Liste As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDef_Los As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDef_Los As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDef_Polter As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDef_Polter As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcKopf As DevExpress.XtraGrid.GridControl

End Class
