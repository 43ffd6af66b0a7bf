Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents uchRelTable4Los As ObraBex.ucHelp
    Friend WithEvents uchRelTable3Los As ObraBex.ucHelp
    Friend WithEvents uchRelTable2Los As ObraBex.ucHelp
    Friend WithEvents uchRelTable1Los As ObraBex.ucHelp
    Friend WithEvents xtcHabdaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpHab As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpHabFrei As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcHab As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRindenkennz As ObraBex.ucHelp
    Friend WithEvents ucnUFakt As ObraBex.ucNumber
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents uchFarbe As ObraBex.ucHelp
    Friend WithEvents ucRTFBemerkungHab As ObraBex.ucRTF
    Friend WithEvents ucnKubatur As ObraBex.ucNumber
    Friend WithEvents uchKlst As ObraBex.ucHelp
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents ucnStk As ObraBex.ucNumber
    Friend WithEvents ucnLaenge As ObraBex.ucNumber
    Friend WithEvents ucnRindeWert As ObraBex.ucNumber
    Friend WithEvents uchStkl As ObraBex.ucHelp
    Friend WithEvents uchGkl As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents ucnStammNr As ObraBex.ucNumber
    Friend WithEvents uchErfassungsart As ObraBex.ucHelp
    Friend WithEvents gcHabFrei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnFreiNum5Hab As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum4Hab As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum3Hab As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2Hab As ObraBex.ucNumber

End Class
