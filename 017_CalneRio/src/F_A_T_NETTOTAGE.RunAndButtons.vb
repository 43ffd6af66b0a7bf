' Shows the net-days form as a modal dialog and switches it between browsing and editing. Run
' stores the read-only flag, loads the grid, enables browse mode and then opens the dialog;
' EnableButtons toggles the edit panel against the toolbar.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports WfpLocCore
Imports LanreTo

Imports WfpNGgen
Imports ObneZoServices
Imports SoltaRo

Partial Public Class F_A_T_NETTOTAGE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcGKLDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "RUN"

    Public Sub Run(ByVal pReadOnly As Boolean)
        bolReadOnly = pReadOnly

        ' Must exist before EnableButtons runs, since EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(Me.gvNettotage)

        C_Loc.LoadFormStrings(Me, True)
        Dim FormAction = New C_FormAction(Me)
        FormAction.InitCustomActionMenu()

        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, {gcNettotage})
        ' ShowDialog blocks until the form closes, so all setup has to come before it.
        Me.ShowDialog()
    End Sub

#End Region

#Region "F_A_T_NETTOTAGE - Browse"

    ''' <summary>
    ''' True means browse mode (gcMain locked, Save and Cancel off); False means edit mode, where
    ''' only Save and Cancel stay enabled.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete also need a focused row (handle 0 or above) whose ID is not DBNull, and
        ' bolReadOnly turns both off.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvNettotage.FocusedRowHandle >= 0 And Not IsDBNull(gvNettotage.GetRowCellValue(gvNettotage.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvNettotage.FocusedRowHandle >= 0 And Not IsDBNull(gvNettotage.GetRowCellValue(gvNettotage.FocusedRowHandle, "ID"))
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)
    End Sub

#End Region

End Class
