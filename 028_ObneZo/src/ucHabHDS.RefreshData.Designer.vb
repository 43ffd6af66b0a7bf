Partial Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents uchGemarkung As ObraBex.WfpHelpEdit
    Private WithEvents uchQuasator As ObraBex.WfpHelpEdit
    Private WithEvents uchKalamitat As ObraBex.WfpHelpEdit
    Private WithEvents uchNA As ObraBex.WfpHelpEdit
    Private WithEvents ucnZopfdurchmesser As ObraBex.MidetorNumberEdit
    Private WithEvents ucnSchale_Netto As ObraBex.MidetorNumberEdit
    Private WithEvents ucnSchale_Brutto As ObraBex.MidetorNumberEdit
    Private WithEvents ucnLKW_Tara As ObraBex.MidetorNumberEdit
    Private WithEvents ucnLKW_Brutto As ObraBex.MidetorNumberEdit
    Private WithEvents ucRTFBemerkungHab As ObraBex.MidetorRtfEdit
    Private WithEvents uchKostentragerHab As ObraBex.WfpHelpEdit
    Private WithEvents uchProjektHab As ObraBex.WfpHelpEdit
    Private WithEvents uchAuftrag_Kopf As ObraBex.WfpHelpEdit
    Private WithEvents uchObrinoMassnahme As ObraBex.WfpHelpEdit
    Private WithEvents uchErlossGruppeHab As ObraBex.WfpHelpEdit
    Private WithEvents uchBetriebsNrHab As ObraBex.WfpHelpEdit
    Private WithEvents uccFreiBit5Hab As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit4Hab As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit3Hab As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit2Hab As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit1Hab As ObraBex.WfpCheckEdit
    Private WithEvents ucnFreiNum5Hab As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum4Hab As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum3Hab As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum2Hab As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum1Hab As ObraBex.MidetorNumberEdit
    Private WithEvents ucdFreiDatum5Hab As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum4Hab As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum3Hab As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum2Hab As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum1Hab As ObraBex.MidetorDateEdit
    Private WithEvents uctFreiText5Hab As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText4Hab As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText3Hab As ObraBex.MidetorTextEdit

End Class
