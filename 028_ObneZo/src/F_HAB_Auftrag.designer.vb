Partial Class F_HAB_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcRibbon As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar

    Private WithEvents badcRib As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents gcHabdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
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
    Friend WithEvents gcKopf As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKopf As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgStammdaten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcKLR As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcAuftrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAuftrag_Kopf As ObraBex.ucHelp
    Friend WithEvents uchKostentrager As ObraBex.ucHelp
    Friend WithEvents uchErlossGruppe As ObraBex.ucHelp
    Friend WithEvents uchBetriebsNr As ObraBex.ucHelp
    Friend WithEvents uchProjekt As ObraBex.ucHelp
    Friend WithEvents tsAuftragPrufung As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiHabAuftragCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents imgBetriebsNr As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents imgErlossGruppe As DevExpress.XtraEditors.PictureEdit
End Class
