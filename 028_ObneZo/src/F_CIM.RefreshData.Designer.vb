Partial Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents ucCIM_Ausland As ucCIM_EVU
    Friend WithEvents ucCIM_Binnen As ucCIM_EVU
    Friend WithEvents bbiPDFfrachtbrief As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents ucnFreiNum5 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum4 As ObraBex.ucNumber
    Friend WithEvents uctFreiText5 As ObraBex.ucText
    Friend WithEvents uctFreiText4 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum5 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum4 As ObraBex.ucDate
    Friend WithEvents uchAclOrg As ObraBex.ucHelp
    Friend WithEvents uchVertragKV As ObraBex.ucHelp
    Friend WithEvents uctVersandNr As ObraBex.ucText
    Friend WithEvents uctNHM As ObraBex.ucText
    Friend WithEvents uctGVID As ObraBex.ucText
    Friend WithEvents xtpBahnEmpty As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucCIM_Empty As ucCIM_EVU
    Friend WithEvents bbiBahnMove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpHAB As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiAbgliechZuruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcHAB As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHAB As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpVermarktung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcVermData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVermData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents riceKunde As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents riceVertrag As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiHabOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchStatus As ObraBex.ucHelp
    Friend WithEvents xtpStatus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcStatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bcifreigabeFurAbgleich As DevExpress.XtraBars.BarCheckItem
End Class
