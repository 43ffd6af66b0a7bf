Partial Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents uccFTP_Steh As ObraBex.ucCheckbox
    Friend WithEvents sbFTP_Steh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctFTP_Steh As ObraBex.ucText
    Friend WithEvents gcAutoImp_Steh As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnAutomatischInterval_Steh As ObraBex.ucNumber
    Friend WithEvents uccAutomatisch_Steh As ObraBex.ucCheckbox
    Friend WithEvents uccSteh As ObraBex.ucCheckbox
    Friend WithEvents gcStehStammdaten As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcAutoExp_StehStammdaten As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnAutomatischInterval_StehStammdaten As ObraBex.ucNumber
    Friend WithEvents uccAutomatisch_StehStammdaten As ObraBex.ucCheckbox
    Friend WithEvents uctFTP_StehStammdaten As ObraBex.ucText
    Friend WithEvents uccFTP_StehStammdaten As ObraBex.ucCheckbox
    Friend WithEvents sbFTP_StehStammdaten As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ucpcStehStammdaten As ObraBex.ucPathChooser
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbNL_Sync As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uccNL_Stammdaten As ObraBex.ucCheckbox
    Friend WithEvents uccNL_Vertrage As ObraBex.ucCheckbox
    Friend WithEvents uccNL_Adressen As ObraBex.ucCheckbox
    Friend WithEvents ucMailUser As ucEmailSettings
    Friend WithEvents uctMRGNLatHabNr As ObraBex.ucText
    Friend WithEvents uchMRGNRoles As ObraBex.ucHelp
    Friend WithEvents bbiWebBenutzer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModeleZuordnung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpAppearance As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiEmailSignature As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucAppAussehen As ucAppAussehen
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiUnterschrift As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciUnterschrift As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents gcMailVersandClient As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccMailOutlook As ObraBex.ucCheckbox
    Friend WithEvents uccMailSmtp As ObraBex.ucCheckbox
    Friend WithEvents uctMailOutlook As ObraBex.ucText
    Friend WithEvents bbiZugeordnet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAppearanceZuordnung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WEB As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riceUserTreeviewWeb As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents gcVertrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucpcVertrag As ObraBex.ucPathChooser
    Friend WithEvents xptEinstellugen As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcEinstellugen As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcAutoRefreshData As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcAutoRefreshDataInterval As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tseAutoRefreshDataInterval As DevExpress.XtraEditors.TimeSpanEdit
    Friend WithEvents uccAutoRefreshDataEnabled As ObraBex.ucCheckbox
    Friend WithEvents uctEmail As ObraBex.ucText
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchModus_JALVEVIA As ObraBex.ucHelp
    Friend WithEvents ucnAutomatischInterval_JALVEVIA As ObraBex.ucNumber

End Class
