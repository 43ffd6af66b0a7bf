Partial Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents uccUnterschriftManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsbeginnManuell As ObraBex.ucCheckbox
    Friend WithEvents ucTOMap As ucBRIRIVO_AppConfigFields
    Friend WithEvents xtpTOFilter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucTOFilterOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucTOgridFilter As ucBRIRIVO_AppConfig

    Friend WithEvents cpeFarbeHaupt As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lcFarbeBackground As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFarbeText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFarbeHaupt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctLogoName As ObraBex.ucText
    Friend WithEvents cpeFarbeBackground As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents cpeFarbeText As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents bbiImportConfig As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccSinAssistent As ObraBex.ucCheckbox
    Friend WithEvents xtpSINFilter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucSINFilterOverview As ucBRIRIVO_AppConfigFields
    Friend WithEvents ucSINgridFilter As ucBRIRIVO_AppConfig

    Friend WithEvents uccTOGalerie As ObraBex.ucCheckbox
    Friend WithEvents uccTDNGalerie As ObraBex.ucCheckbox
    Friend WithEvents uccSINGalerie As ObraBex.ucCheckbox
    Friend WithEvents uccKarteGeo As ObraBex.ucCheckbox
    Friend WithEvents uccTDNProjekt As ObraBex.ucCheckbox
    Friend WithEvents xtpText As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcText As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvText As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents uccShowNews As ObraBex.ucCheckbox
    Friend WithEvents uccShowInfo As ObraBex.ucCheckbox
    Friend WithEvents uccTDNKoordManuel As ObraBex.ucCheckbox
    Friend WithEvents uccTDNCalcRest As ObraBex.ucCheckbox
    Friend WithEvents uccTDNStorno As ObraBex.ucCheckbox
    Friend WithEvents uccTDNBlanko As ObraBex.ucCheckbox
    Friend WithEvents uccTOZuladenFilter As ObraBex.ucCheckbox
    Friend WithEvents uccTOAuftragEnde As ObraBex.ucCheckbox
    Friend WithEvents gcSet2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSet1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccTDNKoordForce As ObraBex.ucCheckbox
    Friend WithEvents uccTOdelete As ObraBex.ucCheckbox
    Friend WithEvents uccTOSave As ObraBex.ucCheckbox
    Friend WithEvents uccSINDelete As ObraBex.ucCheckbox
    Friend WithEvents uccSINSave As ObraBex.ucCheckbox
    Friend WithEvents uccAbgebrochenOnline As ObraBex.ucCheckbox
    Friend WithEvents uccUnterbrochenOnline As ObraBex.ucCheckbox
    Friend WithEvents uccAbgelehntOnline As ObraBex.ucCheckbox
    Friend WithEvents uccAngenommenOnline As ObraBex.ucCheckbox
    Friend WithEvents uccStorniertOnline As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsendeOnline As ObraBex.ucCheckbox
    Friend WithEvents uccAmLieferortAngekommenOnline As ObraBex.ucCheckbox
    Friend WithEvents uccVerlasseRevierOnline As ObraBex.ucCheckbox
    Friend WithEvents uccLfsErstellenOnline As ObraBex.ucCheckbox
    Friend WithEvents uccFahreInsRevierOnline As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsbeginnOnline As ObraBex.ucCheckbox
    Friend WithEvents uccUnterschriftOnline As ObraBex.ucCheckbox
    Friend WithEvents lcOnline As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctTransportmittel2 As ObraBex.ucText
    Friend WithEvents uctTransportmittel1 As ObraBex.ucText
    Friend WithEvents uccTOValid As ObraBex.ucCheckbox
    Friend WithEvents uccTDNCENTRAL As ObraBex.ucCheckbox
    Friend WithEvents uccTOSingleTDN As ObraBex.ucCheckbox
    Friend WithEvents uccTDNInherit As ObraBex.ucCheckbox
    Friend WithEvents uccTOArtikel As ObraBex.ucCheckbox
    Friend WithEvents uccTDNArtikel As ObraBex.ucCheckbox
End Class
