Partial Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents ucnEinhpreisBrutto As ObraBex.ucNumber
    Friend WithEvents uchKatPreise As ObraBex.ucHelp
    Friend WithEvents uchQuasator As ObraBex.ucHelp
    Friend WithEvents uchGemarkung As ObraBex.ucHelp

    Friend WithEvents lcRabatt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnRabatt As ObraBex.ucNumber
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents ucdLeistBring As ObraBex.ucDate
    Friend WithEvents sbWarenkatalog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uchMwst As ObraBex.ucHelp
    Friend WithEvents ucnNettoPreis As ObraBex.ucNumber
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents ucnEinhpreisNetto As ObraBex.ucNumber
    Friend WithEvents uchEinheit As ObraBex.ucHelp
    Friend WithEvents uchGruppe As ObraBex.ucHelp
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uctBezeichnung As ObraBex.ucText
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents gcRechWaren As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRechWaren As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiSpeichernKopie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccFreiBit4 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents ucnFreinummer2 As ObraBex.ucNumber
    Friend WithEvents ucnFreinummer1 As ObraBex.ucNumber
    Friend WithEvents uctFreitext5 As ObraBex.ucText
    Friend WithEvents uctFreitext4 As ObraBex.ucText
    Friend WithEvents uctFreitext3 As ObraBex.ucText
    Friend WithEvents uctFreitext2 As ObraBex.ucText
    Friend WithEvents uctFreitext1 As ObraBex.ucText
    Friend WithEvents ucGewicht_Netto As ObraBex.ucNumber
    Friend WithEvents ucGewicht_Tara As ObraBex.ucNumber
    Friend WithEvents ucGewicht_Brutto As ObraBex.ucNumber
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents uchErlosArt As ObraBex.ucHelp
    Friend WithEvents uchKostenArt As ObraBex.ucHelp
    Friend WithEvents bbiForderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchKostenTraeger As ObraBex.ucHelp
    Friend WithEvents bciArtikelAusLieferschein As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents btsiEdit As DevExpress.XtraBars.BarToggleSwitchItem
End Class
