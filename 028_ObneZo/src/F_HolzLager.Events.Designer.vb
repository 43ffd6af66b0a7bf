Partial Class F_HolzLager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teInventur As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents RepositoryItemDateTimeOffsetEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateTimeOffsetEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uchGkl As ObraBex.ucHelp
    Friend WithEvents uchStkl As ObraBex.ucHelp
    Friend WithEvents ucnLaenge As ObraBex.ucNumber
    Friend WithEvents uchGemeinde As ObraBex.ucHelp
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLaengeBis As ObraBex.ucNumber
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents sccMap As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents uchAdrLager As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
End Class
