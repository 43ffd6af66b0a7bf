Partial Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents tsRindeProzent As DevExpress.XtraEditors.ToggleSwitch
    Private WithEvents uchErfassungsart As ObraBex.MidetorHelpEdit
    Private WithEvents tsStammNr As DevExpress.XtraEditors.ToggleSwitch
    Private WithEvents ucnRindeWert As ObraBex.MidetorNumberEdit
    Private WithEvents uchRindenkennz As ObraBex.MidetorHelpEdit
    Private WithEvents uctErfassungsgruppe As ObraBex.MidetorTextEdit
    Private WithEvents uchKlst As ObraBex.MidetorHelpEdit
    Private WithEvents uchFarbe As ObraBex.MidetorHelpEdit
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
    Private WithEvents uchMe As ObraBex.MidetorHelpEdit
    Private WithEvents ucnKubatur As ObraBex.MidetorNumberEdit
    Private WithEvents ucnMenge As ObraBex.MidetorNumberEdit
    Private WithEvents ucnStk As ObraBex.MidetorNumberEdit
    Private WithEvents ucnLaenge As ObraBex.MidetorNumberEdit
    Private WithEvents uchStkl As ObraBex.MidetorHelpEdit
    Private WithEvents uchGkl As ObraBex.MidetorHelpEdit
    Private WithEvents uchHolzart As ObraBex.MidetorHelpEdit
    Private WithEvents uchHolzsorte As ObraBex.MidetorHelpEdit
    Private WithEvents uctAbfOrtNameHAB As ObraBex.MidetorTextEdit
End Class
