Partial Class F_A_T_ZERT_ART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
#Region "Windows Form Designer generated code "
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbZertArt As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcT_ZertDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecial As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogoAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogoDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ofdDatei As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportTotext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcZert As DevExpress.XtraEditors.GroupControl
    Friend WithEvents peZertLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcZertArt As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZertArt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uccNZ As ObraBex.ucCheckbox
    Friend WithEvents uccPEFC_CS As ObraBex.ucCheckbox
    Friend WithEvents uccPEFC_COC As ObraBex.ucCheckbox
    Friend WithEvents uccPEFC As ObraBex.ucCheckbox
    Friend WithEvents uccFSC_CW As ObraBex.ucCheckbox
    Friend WithEvents uccFSC_100 As ObraBex.ucCheckbox
    Friend WithEvents uccFSC As ObraBex.ucCheckbox
    Friend WithEvents uccSURE As ObraBex.ucCheckbox
#End Region
End Class
