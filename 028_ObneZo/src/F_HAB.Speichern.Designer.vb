Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents ucnFreiNum1Hab As ObraBex.ucNumber
    Friend WithEvents uctFreiText5Hab As ObraBex.ucText
    Friend WithEvents uctFreiText4Hab As ObraBex.ucText
    Friend WithEvents uctFreiText3Hab As ObraBex.ucText
    Friend WithEvents uctFreiText2Hab As ObraBex.ucText
    Friend WithEvents uctFreiText1Hab As ObraBex.ucText
    Friend WithEvents ucdFreiDatum5Hab As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum4Hab As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum3Hab As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2Hab As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1Hab As ObraBex.ucDate
    Friend WithEvents gcHabRel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable5Hab As ObraBex.ucHelp
    Friend WithEvents uchRelTable4Hab As ObraBex.ucHelp
    Friend WithEvents uchRelTable3Hab As ObraBex.ucHelp
    Friend WithEvents uchRelTable2Hab As ObraBex.ucHelp
    Friend WithEvents uchRelTable1Hab As ObraBex.ucHelp
    Friend WithEvents bmXtcHab As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pmXTCHab As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiVertikal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHorizontal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMengen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucnZopfdurchmesser As ObraBex.ucNumber
    Friend WithEvents lcWasserGehaltPerc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcTrockenDivider As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnWasserGehalt As ObraBex.ucNumber
    Friend WithEvents ucnTrocken As ObraBex.ucNumber
    Friend WithEvents lcRindeProzent As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tsRindeProzent As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents tsUFakt As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents lcManuelleEingabe As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbiMantel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpKopfDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLosDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpHolzDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcKopfDoc As DevExpress.XtraGrid.GridControl
End Class
