Imports System.ComponentModel
Imports DevExpress.Utils.Commands
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting.Native

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_HAB_NEW
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcMainKopf As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lcgMainRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents uchFWJ As MidetorControls.MidetorHelp
    Friend WithEvents uchRelTable1 As MidetorControls.MidetorHelp
    Friend WithEvents uctAbgeschlName As MidetorControls.MidetorText
    Friend WithEvents ucdDatumAbgeschl As MidetorControls.MidetorDate
    Friend WithEvents ucdHab As MidetorControls.MidetorDate
    Friend WithEvents uctGesperrtName As MidetorControls.MidetorText
    Friend WithEvents uchACL As MidetorControls.MidetorHelp
    Friend WithEvents uctFreigabeName As MidetorControls.MidetorText
    Friend WithEvents uctName As MidetorControls.MidetorText
    Friend WithEvents uchObjekt As MidetorControls.MidetorHelp
    Friend WithEvents uchAbfuhr As MidetorControls.MidetorHelp
    Friend WithEvents uchLieferartVk As MidetorControls.MidetorHelp
    Friend WithEvents uchProjekt As MidetorControls.MidetorHelp
    Friend WithEvents uchRueckeart As MidetorControls.MidetorHelp
    Friend WithEvents uchZugangsart As MidetorControls.MidetorHelp
    Friend WithEvents uchEinschlagsart As MidetorControls.MidetorHelp
    Friend WithEvents uchWaldbesitzer As MidetorControls.MidetorHelp
    Friend WithEvents ucrBemerkung As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ucrBemerkungIntern As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents uctAbfOrtName As MidetorControls.MidetorText
    Friend WithEvents uchVertrag As MidetorControls.MidetorHelp
    Friend WithEvents uchLieferartEk As MidetorControls.MidetorHelp
    Friend WithEvents ucdDatumGesperrt As MidetorControls.MidetorDate
    Friend WithEvents ucdDatumFreigabe As MidetorControls.MidetorDate
    Friend WithEvents uccFreiBit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uctFreiText1 As MidetorControls.MidetorText
    Friend WithEvents ucnFreiNum5 As MidetorControls.MidetorNumber
    Friend WithEvents ucdFreiDatum5 As MidetorControls.MidetorDate
    Friend WithEvents uchRelTable5 As MidetorControls.MidetorHelp
    Friend WithEvents ucnFreiNum4 As MidetorControls.MidetorNumber
    Friend WithEvents ucdFreiDatum4 As MidetorControls.MidetorDate
    Friend WithEvents uchRelTable4 As MidetorControls.MidetorHelp
    Friend WithEvents ucnFreiNum3 As MidetorControls.MidetorNumber
    Friend WithEvents ucdFreiDatum3 As MidetorControls.MidetorDate
    Friend WithEvents uchRelTable3 As MidetorControls.MidetorHelp
    Friend WithEvents ucnFreiNum2 As MidetorControls.MidetorNumber
    Friend WithEvents ucdFreiDatum2 As MidetorControls.MidetorDate
    Friend WithEvents uchRelTable2 As MidetorControls.MidetorHelp
    Friend WithEvents ucnFreiNum1 As MidetorControls.MidetorNumber
    Friend WithEvents ucdFreiDatum1 As MidetorControls.MidetorDate
    Friend WithEvents uccFreiBit5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uctLagerort As MidetorControls.MidetorText
    Friend WithEvents uctFreiText5 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText4 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText3 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText2 As MidetorControls.MidetorText
    Friend WithEvents bbiCaptionNo As BarButtonItem
    Friend WithEvents bbiCaptionTop As BarButtonItem
    Friend WithEvents bbiCaptionLeft As BarButtonItem
    Friend WithEvents ucdDU As MidetorControls.MidetorDate
    Friend WithEvents bbiFontPlus As BarButtonItem
    Friend WithEvents bbiFontMinus As BarButtonItem
    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents LayoutControlItem3 As LayoutControlItem
    Friend WithEvents LayoutControlItem7 As LayoutControlItem
    Friend WithEvents LayoutControlItem4 As LayoutControlItem
    Friend WithEvents LayoutControlItem5 As LayoutControlItem
    Friend WithEvents LayoutControlItem25 As LayoutControlItem
    Friend WithEvents LayoutControlItem26 As LayoutControlItem
    Friend WithEvents LayoutControlItem8 As LayoutControlItem
    Friend WithEvents LayoutControlItem9 As LayoutControlItem
    Friend WithEvents LayoutControlItem6 As LayoutControlItem
    Friend WithEvents LayoutControlItem2 As LayoutControlItem
    Friend WithEvents LayoutControlItem10 As LayoutControlItem
    Friend WithEvents LayoutControlItem11 As LayoutControlItem
    Friend WithEvents LayoutControlItem12 As LayoutControlItem
    Friend WithEvents LayoutControlItem15 As LayoutControlItem
    Friend WithEvents LayoutControlItem18 As LayoutControlItem
    Friend WithEvents LayoutControlItem21 As LayoutControlItem
    Friend WithEvents LayoutControlItem22 As LayoutControlItem
    Friend WithEvents LayoutControlItem19 As LayoutControlItem
    Friend WithEvents LayoutControlItem16 As LayoutControlItem
    Friend WithEvents LayoutControlItem13 As LayoutControlItem
    Friend WithEvents LayoutControlItem23 As LayoutControlItem
    Friend WithEvents LayoutControlItem20 As LayoutControlItem
    Friend WithEvents LayoutControlItem17 As LayoutControlItem
    Friend WithEvents LayoutControlItem14 As LayoutControlItem
    Friend WithEvents LayoutControlItem24 As LayoutControlItem
    Friend WithEvents LayoutControlItem29 As LayoutControlItem
    Friend WithEvents LayoutControlItem32 As LayoutControlItem
    Friend WithEvents LayoutControlItem35 As LayoutControlItem
    Friend WithEvents LayoutControlItem38 As LayoutControlItem
    Friend WithEvents LayoutControlItem27 As LayoutControlItem
    Friend WithEvents LayoutControlItem30 As LayoutControlItem
    Friend WithEvents LayoutControlItem33 As LayoutControlItem
    Friend WithEvents LayoutControlItem36 As LayoutControlItem
    Friend WithEvents LayoutControlItem39 As LayoutControlItem
    Friend WithEvents LayoutControlItem40 As LayoutControlItem
    Friend WithEvents LayoutControlItem37 As LayoutControlItem
    Friend WithEvents LayoutControlItem34 As LayoutControlItem
    Friend WithEvents LayoutControlItem31 As LayoutControlItem
    Friend WithEvents LayoutControlItem28 As LayoutControlItem
    Friend WithEvents LayoutControlItem41 As LayoutControlItem
    Friend WithEvents LayoutControlItem43 As LayoutControlItem
    Friend WithEvents LayoutControlItem45 As LayoutControlItem
    Friend WithEvents LayoutControlItem47 As LayoutControlItem
    Friend WithEvents LayoutControlItem49 As LayoutControlItem
    Friend WithEvents LayoutControlItem42 As LayoutControlItem
    Friend WithEvents LayoutControlItem44 As LayoutControlItem
    Friend WithEvents LayoutControlItem46 As LayoutControlItem
    Friend WithEvents LayoutControlItem48 As LayoutControlItem
    Friend WithEvents LayoutControlItem50 As LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As EmptySpaceItem
    Friend WithEvents LayoutControlGroup3 As LayoutControlGroup
    Friend WithEvents EmptySpaceItem6 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As EmptySpaceItem
    Friend WithEvents LayoutControlGroup4 As LayoutControlGroup
    Friend WithEvents EmptySpaceItem11 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem12 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem13 As EmptySpaceItem
    Friend WithEvents TextEdit1 As TextEdit
    Friend WithEvents LayoutControlGroup5 As LayoutControlGroup
    Friend WithEvents LayoutControlItem51 As LayoutControlItem
    Friend WithEvents EmptySpaceItem14 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem15 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem16 As EmptySpaceItem
End Class
