Partial Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents uchRelTable2 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable1 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable4 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable3 As ObraBex.WfpHelpEdit
    Friend WithEvents gcK_L_R As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable14 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable13 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable16 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable15 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable10 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable9 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable12 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable11 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable6 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable5 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable8 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable7 As ObraBex.WfpHelpEdit
    Friend WithEvents gcProtokol As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchStufe As ObraBex.WfpHelpEdit
    Friend WithEvents uctParzelle As ObraBex.MidetorTextEdit
    Friend WithEvents uchKalamitat As ObraBex.WfpHelpEdit
    Friend WithEvents uchNA As ObraBex.WfpHelpEdit
    Friend WithEvents ucnKubatur As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnStk As ObraBex.MidetorNumberEdit
    Friend WithEvents uchHolzart As ObraBex.WfpHelpEdit
    Friend WithEvents ucnBHD As ObraBex.MidetorNumberEdit
    Friend WithEvents ucrBemerkungExtern As ObraBex.MidetorRtfEdit
    Friend WithEvents uchQuasator As ObraBex.WfpHelpEdit
    Friend WithEvents uchGemarkung As ObraBex.WfpHelpEdit
    Friend WithEvents uchBetriebsNr As ObraBex.WfpHelpEdit

End Class
