Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraReports
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraScheduler
Imports ObneZo.fmConstantsNG
Imports ObraBex

Partial Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents uchStundenFaktor As ucHelp
    Friend WithEvents uchLohnarten As ucHelp
    Friend WithEvents ucrBemerkung As ucRTF
    Friend WithEvents ucnKostenSatz As ucNumber
    Friend WithEvents uchKostenFaktor As ucHelp
    Friend WithEvents uchBetriebsNr As ucHelp
    Friend WithEvents uchErloesGruppe As ucHelp
    Friend WithEvents uchProjekt As ucHelp
    Friend WithEvents GroupControl1 As GroupControl
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpArbeitsZeit As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpSummenKontrolle As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiKommGehen As BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcSummenKontrolle As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSummenKontrolle As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcKosten As GroupControl
    Friend WithEvents ucnKosten As ucNumber
    Friend WithEvents gcAllgemein As GroupControl
    Friend WithEvents gcBetriebswirtschaft As GroupControl
    Friend WithEvents lcEUR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcEur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucTagessumme As ucNumber
    Friend WithEvents lcME As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccGESPERRT As ucCheckbox
    Friend WithEvents lcME2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnErfassteMenge As ucNumber
    Friend WithEvents gcWebZeiterfassung As GroupControl
    Friend WithEvents uctErfasserWeb As ucText
    Friend WithEvents uctFreigabeWeb As ucText
    Friend WithEvents ucdFreigabeDatum As ucDate
    Friend WithEvents uchWarenkatalog As ucHelp
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection
    Friend WithEvents uchObrinoMassnahme As ucHelp
    Friend WithEvents gcWGS As GroupControl
    Friend WithEvents uctGeoLat As ucText
    Friend WithEvents uctGeoLong As ucText
    Friend WithEvents uctGeoPositionLat As ucText
    Friend WithEvents uctGeoPositionLong As ucText
    Friend WithEvents lcStart As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teTimeStop As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcStop As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teTimeStart As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents sbSetTimeStart As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbSetTimeStop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uccNichtVerrechnen As ucCheckbox
    Friend WithEvents uchQuasator As ucHelp
End Class
