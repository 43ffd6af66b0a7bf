Partial Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents tsRindeProzent As DevExpress.XtraEditors.ToggleSwitch
    Private WithEvents uchErfassungsart As ObraBex.WfpHelpEdit
    Private WithEvents tsStammNr As DevExpress.XtraEditors.ToggleSwitch
    Private WithEvents ucnRindeWert As ObraBex.MidetorNumberEdit
    Private WithEvents uchRindenkennz As ObraBex.WfpHelpEdit
    Private WithEvents uctErfassungsgruppe As ObraBex.MidetorTextEdit
    Private WithEvents uchKlst As ObraBex.WfpHelpEdit
    Private WithEvents uchFarbe As ObraBex.WfpHelpEdit
    Private WithEvents sbPolterEdit As DevExpress.XtraEditors.SimpleButton
    Private WithEvents uctLosKopf As ObraBex.MidetorTextEdit
    Private WithEvents sbLosEdit As DevExpress.XtraEditors.SimpleButton
    Private WithEvents uctPolter As ObraBex.MidetorTextEdit
    Private WithEvents ucnStammNr As ObraBex.MidetorNumberEdit
    Private WithEvents ucnWasserGehalt As ObraBex.MidetorNumberEdit
    Private WithEvents ucnTrocken As ObraBex.MidetorNumberEdit
    Private WithEvents ucnDm As ObraBex.MidetorTextEdit
    Private WithEvents tsUFakt As DevExpress.XtraEditors.ToggleSwitch
    Private WithEvents ucnUFakt As ObraBex.MidetorNumberEdit
    Private WithEvents uchMe As ObraBex.WfpHelpEdit
    Private WithEvents ucnKubatur As ObraBex.MidetorNumberEdit
    Private WithEvents ucnMenge As ObraBex.MidetorNumberEdit
    Private WithEvents ucnStk As ObraBex.MidetorNumberEdit
    Private WithEvents ucnLaenge As ObraBex.MidetorNumberEdit
    Private WithEvents uchStkl As ObraBex.WfpHelpEdit
    Private WithEvents uchGkl As ObraBex.WfpHelpEdit
    Private WithEvents uchHolzart As ObraBex.WfpHelpEdit
    Private WithEvents uchHolzsorte As ObraBex.WfpHelpEdit
    Private WithEvents uctAbfOrtNameHAB As ObraBex.MidetorTextEdit
End Class
