' Prepares the form's grid menu, localized strings, action menu, data, buttons and saved grid
' layout, then shows it modally.
Imports DevExpress.XtraEditors

Partial Public Class F_A_T_HOLZSORTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHolzsorteDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub Run(ByVal pReadOnly As Boolean)
        bolReadOnly = pReadOnly
        gvMenu = New JalviVia.C_GridView_Menu(gvHolzsorte)
        Call MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        Call ValueData()
        Call RefreshGrid(0)
        Call EnableButtons(True)
        Call LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHolzsorte})
        ' ShowDialog blocks until the form closes, so all setup above must come first.
        Me.ShowDialog()
    End Sub

End Class
