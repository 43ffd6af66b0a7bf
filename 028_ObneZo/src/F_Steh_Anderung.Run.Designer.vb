Partial Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcHABAnderungDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahlFields As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschenAlles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbfrageAnzeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents bsiInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiHIZ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAnderungClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtcStehProtokoll As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpStamm As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcProtokol As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctParzelle As ObraBex.ucText
    Friend WithEvents uchKalamitat As ObraBex.ucHelp
    Friend WithEvents uchNA As ObraBex.ucHelp
    Friend WithEvents xtpStehProtokollKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcK_L_R As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchProjekt As ObraBex.ucHelp
    Friend WithEvents uchBetriebsNr As ObraBex.ucHelp
    Friend WithEvents gcZusatzStatistik As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable14 As ObraBex.ucHelp
    Friend WithEvents uchRelTable13 As ObraBex.ucHelp
    Friend WithEvents uchRelTable16 As ObraBex.ucHelp
    Friend WithEvents uchRelTable15 As ObraBex.ucHelp
    Friend WithEvents uchRelTable10 As ObraBex.ucHelp
    Friend WithEvents uchRelTable9 As ObraBex.ucHelp
    Friend WithEvents uchRelTable12 As ObraBex.ucHelp
    Friend WithEvents uchRelTable11 As ObraBex.ucHelp
    Friend WithEvents uchRelTable6 As ObraBex.ucHelp
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents uchRelTable8 As ObraBex.ucHelp
End Class
