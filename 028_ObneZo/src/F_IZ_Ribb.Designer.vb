<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents sccIZ As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcIZ As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvIZ As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents bbiAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciFullView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciFindenView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiModel_Selektion As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiResetDXconfig As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelektion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelektionKI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSelektion As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiAnzahl As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents beiProgressBarMarq As DevExpress.XtraBars.BarEditItem
    Friend WithEvents rimpbMain As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents beiProgressBar As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ripbMain As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents bbiTreeViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiListViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmExcelVorlage As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmModelle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHab As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sccMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcIZ2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvIZ2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiLvSpaltenAusgewahlte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKombiModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKombiModel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiKombiModell As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rpgVerfugbaresData As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgAusgewahltesData As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciGruppieren As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciSpaltenWieOben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCoordinateAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgErweiterteVerzFunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiCoordinateSel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiiStammLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAllesLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEinfugen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEinfugenAlles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStapelAufteilen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAufnahProt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiZwischenSumme As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiWhere As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiKLRRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilteringUI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAIChat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAIAssistant As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gridBM As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents bbiAIChatGridTooling As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAIChatDx As DevExpress.XtraBars.BarButtonItem
End Class
