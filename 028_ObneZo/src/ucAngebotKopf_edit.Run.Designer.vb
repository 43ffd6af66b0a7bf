Partial Class ucAngebotKopf_edit
    Inherits BaseWizzardPage

    Friend WithEvents rcKop_edit As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage

    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Private WithEvents badcKopfx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcSize As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcRechKopf_Frei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFreiText3 As ObraBex.ucText
    Friend WithEvents uctFreiText2 As ObraBex.ucText
    Friend WithEvents ucnFreiNum3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum1 As ObraBex.ucNumber
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents gcSec As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFrembBelegNR As ObraBex.ucText
    Friend WithEvents ucrBemerkungIntern As ObraBex.ucRTF
    Friend WithEvents ucrBemerkungExtern As ObraBex.ucRTF
    Friend WithEvents ucnNettoPreise As ObraBex.ucNumber
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRechnungsart As ObraBex.ucHelp
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents ucdDatumSkonto1 As ObraBex.ucDate
    Friend WithEvents ucdDatumLiefer As ObraBex.ucDate
    Friend WithEvents ucdDatumNetto As ObraBex.ucDate
    Friend WithEvents ucdDatumRech As ObraBex.ucDate
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucnSkontoTage2 As ObraBex.ucNumber
    Friend WithEvents ucnSkontoTage1 As ObraBex.ucNumber
    Friend WithEvents ucnNettoTage As ObraBex.ucNumber
    Friend WithEvents ucdDatumSkonto2 As ObraBex.ucDate
    Friend WithEvents ucdLeistBring As ObraBex.ucDate
    Friend WithEvents uchACL As ObraBex.ucHelp
    Friend WithEvents uchLieferart As ObraBex.ucHelp
    Friend WithEvents uchNettoBrutto As ObraBex.ucHelp
    Friend WithEvents uchKatPreise As ObraBex.ucHelp
    Friend WithEvents ucnSkonto2 As ObraBex.ucNumber
    Friend WithEvents ucnSkonto1 As ObraBex.ucNumber
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchGeschaeftsfall As ObraBex.ucHelp
    Friend WithEvents btsiSkontoHolz As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents btsiSkontoWaren As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents rpgSkonto As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uchZahlart As ObraBex.ucHelp

End Class
