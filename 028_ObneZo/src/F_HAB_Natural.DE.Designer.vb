Partial Class F_HAB_Natural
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
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccObrinoMassnahme As ObraBex.ucCheckbox
    Friend WithEvents imgObrinoMassnahme As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uchObrinoMassnahme As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccNA As ObraBex.ucCheckbox
    Friend WithEvents imgNA As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uchNA As ObraBex.ucHelp
    Friend WithEvents uccKalamitat As ObraBex.ucCheckbox
    Friend WithEvents imgKalamitat As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uchKalamitat As ObraBex.ucHelp
    Friend WithEvents uccQuasator As ObraBex.ucCheckbox
    Friend WithEvents imgQuasator As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uchQuasator As ObraBex.ucHelp
End Class
