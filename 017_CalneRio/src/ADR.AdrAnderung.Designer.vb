Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting
Imports ObraBex
Imports ObraBex.Support
Imports CalbeTra
Imports GalleZa

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents uchWBadrWbFbg As ObraBex.ucHelp
    Friend WithEvents uchWBeigentumsart As ObraBex.ucHelp
    Friend WithEvents uctWBaustrittsgrund As ObraBex.ucText
    Friend WithEvents uchWBmitgliedsart As ObraBex.ucHelp
    Friend WithEvents uctWBortsverband As ObraBex.ucText
    Friend WithEvents uctWBhausname As ObraBex.ucText
    Friend WithEvents ucnWBfleacheGesamt As ObraBex.ucNumber
    Friend WithEvents ucnWBfleacheWald As ObraBex.ucNumber
    Friend WithEvents ucdWBdatumAustritt As ObraBex.ucDate
    Friend WithEvents ucdWBdatumEintritt As ObraBex.ucDate
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcZerti As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdZertDatumBis As ObraBex.ucDate
    Friend WithEvents ucdZertDatumVon As ObraBex.ucDate
    Friend WithEvents uctZertNr As ObraBex.ucText
    Friend WithEvents uchZertArt As ObraBex.ucHelp
    Friend WithEvents gcZert As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZert As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpBeitrage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcBeitrages As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcEur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnBeitragSum As ObraBex.ucNumber
    Friend WithEvents uchBeitragTyp As ObraBex.ucHelp
    Friend WithEvents gcBeitrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBeitrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpGebuhren As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcGebuhr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnGebuhrWert As ObraBex.ucNumber
    Friend WithEvents uctGebuhrKennzeich As ObraBex.ucText
    Friend WithEvents uctGebuhrBezeich As ObraBex.ucText
    Friend WithEvents gcGebuhren As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGebuhren As DevExpress.XtraGrid.Views.Grid.GridView

#Region "GB-Aktionen"
    Private WithEvents badcAdrDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents ofdDatei As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahlFields As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschenAlles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbfrageAnzeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents bsiInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
#End Region
End Class
