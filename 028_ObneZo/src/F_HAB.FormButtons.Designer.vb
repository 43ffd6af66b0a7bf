Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents gvKopfDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcLosDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLosDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcHabDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ofdDatei As OpenFileDialog
    Friend WithEvents bciGesperrt As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents peKopfDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents sccLosDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents peLosDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents sccHabDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents peHabDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uchQuasator As ObraBex.ucHelp
    Friend WithEvents uchKalamitat As ObraBex.ucHelp
    Friend WithEvents uchNA As ObraBex.ucHelp
    Friend WithEvents lcMengeInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents peMengeInfo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKartenfunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgEinzelstammverfolgung As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uctPolter As ObraBex.ucText
    Friend WithEvents uctLosKopf As ObraBex.ucText
    Friend WithEvents rpgHABArten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmAktionWahlen As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiAusfuhren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelleLos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_SpaltenLos As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiModellePolter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_SpaltenPolter As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiModelleHabdaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_SpaltenHabdaten As DevExpress.XtraBars.BarSubItem
End Class
