Partial Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailAddBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCIMAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bcifreigabeFurAbgleich As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiFreigabeFurAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAAssistantAusWerk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStornoANLIEFERBESTAETIGUNG As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStornoTRANS_AUF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents alertMain As DevExpress.XtraBars.Alerter.AlertControl
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLfsLadungGroupAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLfsLadungGroupDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gridBM As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents sccGrid As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents bciHtmlPreview As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiLogistikUsersUnlock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarItem5 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem6 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem7 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem8 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents ucDataPreview As ucHtmlPreview
    Friend WithEvents bbiMainStart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeitenQuick As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAppAussehen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMessage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAufgabe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AdornerUImanager As DevExpress.Utils.VisualEffects.AdornerUIManager
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgNavBarSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgNavBarLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToCSV As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNews As DevExpress.XtraBars.BarButtonItem

End Class
