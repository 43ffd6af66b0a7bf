Partial Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Friend WithEvents rcEdit As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcEdit As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcStkl As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStkl As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcPolterTeilC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcRm4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnVolC As ObraBex.ucNumber
    Friend WithEvents gcBerechneteDM As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcVolB As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVolB As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVolA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcRm2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcVolA As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcRm1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnHohe_B As ObraBex.ucNumber
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLang_B As ObraBex.ucNumber
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnHohe_A As ObraBex.ucNumber
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLang_A As ObraBex.ucNumber
    Friend WithEvents gcHinten As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcPolterTeilB_h As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnHoehe_B_h As ObraBex.ucNumber
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLang_B_h As ObraBex.ucNumber
    Friend WithEvents gcPolterTeilA_h As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnSektLange_h As ObraBex.ucNumber
    Friend WithEvents uctAnzahl_h As ObraBex.ucText
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcEdit2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEdit2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ucnLang_A_h As ObraBex.ucNumber
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLang_h As ObraBex.ucNumber
    Friend WithEvents gcVorne As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcPolterTeilB_v As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnHoehe_B_v As ObraBex.ucNumber
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
End Class
