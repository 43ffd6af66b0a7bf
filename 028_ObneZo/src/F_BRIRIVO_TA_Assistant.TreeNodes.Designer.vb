Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Partial Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiTreeViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiListViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn1 As GridColumn
    Friend WithEvents GridColumn2 As GridColumn
    Friend WithEvents GridColumn3 As GridColumn
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmModelle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents sccMain As DevExpress.XtraEditors.SplitContainerControl

    Friend WithEvents rpgVerfugbaresData As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgErweiterteVerzFunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDelAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiTransportmittel As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernSenden As DevExpress.XtraBars.BarButtonItem
    Public WithEvents ucTa As ucGridTaAssitent
    Friend WithEvents bbiCopyRow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciCopyOnlyNullValue As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents bsiDatumInterval As DevExpress.XtraBars.BarSubItem
    Friend WithEvents beiDatumVon As DevExpress.XtraBars.BarEditItem
    Friend WithEvents repDatumVon As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents beiDatumBis As DevExpress.XtraBars.BarEditItem
    Friend WithEvents repDatumBis As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents bbiAbfuhrDatumSetzen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGruppieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGroupDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection
    Friend WithEvents bbiMap As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents sccMap As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ucMap As ZenroRa.ucGMap
End Class
