Imports DevExpress.Utils.Menu
Imports LanreTo
Imports CalneRio
Imports DevExpress.Skins
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports ObneZo.formsLTE.Enumerations

Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
