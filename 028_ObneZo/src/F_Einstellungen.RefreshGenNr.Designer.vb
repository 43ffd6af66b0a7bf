Imports ObraBex

Partial Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents colMODULE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lcFirma_KEY As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLIZENZ_KEY As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLizenzFur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFirma_PLZORT As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFirma_Strasse As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFirma_Name As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbiLizenzModule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucdLastAdrExp As ucDate
    Friend WithEvents xtpVermarktung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcSonstigeVermarktung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtpMailGlobal As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtcSetting As F_Einstellungen.MyTabControl
    Friend WithEvents gcMailCommon As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtpAngebot As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcAngebot As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcFormatRech As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFormatRech As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcFormatAngebot As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFormatAngebot As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpHab As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcHab As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSTKL_Rindenabzug As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgSTKL_Rindenabzug As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents xtpDBSicherung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcSicherung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcBackUp As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnAnzahl As ucNumber
    Friend WithEvents lcAnzahl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucPathSicherungsPfad As ucPathChooser
    Friend WithEvents lcDBBeendenSpeichern As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tsDBBeendenSpeichern As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents lcSicherungsPfad As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucPathSEPA As ucPathChooser
    Friend WithEvents ucPathAuftragVorlagen As ucPathChooser
    Friend WithEvents ucdLastWPVExp As ucDate
    Friend WithEvents sbWPVExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbWPVImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ucPathGisImport As ucPathChooser
    Friend WithEvents xtcMapsTab As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpKarteGlobal As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpQgis As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpGmap As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcMapAll As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchMapSrid As ucHelp
    Friend WithEvents lcMapLicence As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcGMap As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccNavLogDemo As ucCheckbox
    Friend WithEvents lcMapAccessMode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rgMapAccessMode As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents uctNavLog_User As ucText
    Friend WithEvents gcMapProvider As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMapProvider As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpAuftrag As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcAuftrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcFormatAuftrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFormatAuftrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpBeleg As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcBeleg As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcFormatBeleg As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFormatBeleg As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlpVermarktung As TableLayoutPanel
End Class
