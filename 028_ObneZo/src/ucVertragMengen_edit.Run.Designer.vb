Partial Class ucVertragMengen_edit
  Inherits DevExpress.XtraEditors.XtraUserControl

  Friend WithEvents rcVertragMengen As DevExpress.XtraBars.Ribbon.RibbonControl
  Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Private WithEvents badcMengen As DevExpress.XtraBars.BarAndDockingController
  Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiKopieren As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents bbiUp As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiDown As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
  Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
  Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
  Friend WithEvents ucnOffenVerrechnet As ObraBex.ucNumber
  Friend WithEvents uchMe As ObraBex.ucHelp
  Friend WithEvents sbSelektion As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents ucnOffenZugeordnet As ObraBex.ucNumber
  Friend WithEvents uccSelektion As ObraBex.ucCheckbox
  Friend WithEvents ucnMenge As ObraBex.ucNumber
  Friend WithEvents uctBezeichnung As ObraBex.ucText
  Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
  Friend WithEvents uctAbfOrtName As ObraBex.ucText
  Friend WithEvents lcLangeBis As DevExpress.XtraEditors.LabelControl
  Friend WithEvents ucnLaengeVon As ObraBex.ucNumber
  Friend WithEvents ucnLaengeBis As ObraBex.ucNumber
  Friend WithEvents uctHolzsorte As ObraBex.ucText
  Friend WithEvents uctGkl As ObraBex.ucText
  Friend WithEvents uctStkl As ObraBex.ucText
  Friend WithEvents uctHolzart As ObraBex.ucText
  Friend WithEvents gcMengen As DevExpress.XtraGrid.GridControl
  Friend WithEvents gvMengen As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents uccAllAus As ObraBex.ucCheckbox
  Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents gcVerkaufsvorbereitung As DevExpress.XtraEditors.GroupControl
  Friend WithEvents uchHabArt As ObraBex.ucHelp
  Friend WithEvents uchReltable1 As ObraBex.ucHelp
  Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection

End Class
