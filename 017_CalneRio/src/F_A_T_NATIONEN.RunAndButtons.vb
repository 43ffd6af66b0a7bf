' Shows a modal grid of records in gvNationen and switches its ribbon buttons between browse mode
' and edit mode. Run stores the read-only flag, creates gvMenu, loads strings and data, then calls
' EnableButtons(True), which needs gvMenu to exist already.
Partial Public Class F_A_T_NATIONEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcNationen As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        gvMenu = New JalviVia.C_GridView_Menu(gvNationen)

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        Call (New C_FormAction(Me)).InitCustomActionMenu()

        RefreshGrid(0)

        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcNationen})

        Me.ShowDialog()

        ' The result depends only on the read-only flag, not on anything done in the dialog.
        Run = Not bolReadOnly
    End Function

    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A negative row handle, as in an empty grid, disables editing and deleting.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvNationen.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvNationen.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMenu.SetValue(pValue)

        If pValue Then
            gvNationen.Focus()
        End If
    End Sub
End Class
