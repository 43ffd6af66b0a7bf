Partial Class F_BRIRIVO_TA_Anderung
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
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcKopf1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchVertragKV As ObraBex.ucHelp
    Friend WithEvents uctTANrExt As ObraBex.ucText
    Friend WithEvents gcKopf2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchFahrer As ObraBex.ucHelp
    Friend WithEvents uchAdrErsteller As ObraBex.ucHelp
    Friend WithEvents uchFrachtZahler As ObraBex.ucHelp
    Friend WithEvents uchAbfOrt As ObraBex.ucHelp
    Friend WithEvents uchGKL As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uchLogistikoordinator As ObraBex.ucHelp
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents uccVorfracht As ObraBex.ucCheckbox
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents uctTransportmittelNr As ObraBex.ucText
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uccImmerBefahrbar As ObraBex.ucCheckbox
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents ucdAbfuhrBis As ObraBex.ucDate
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents ucdAbfuhrVon As ObraBex.ucDate
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uchTransportmittel As ObraBex.ucHelp
    Friend WithEvents uchLieferadresse As ObraBex.ucHelp
    Friend WithEvents uchSublieferant As ObraBex.ucHelp
End Class
