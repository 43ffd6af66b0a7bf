' Opens a modal dialog for a plan's assortment entries and returns bolChange once the form closes.
' Run stores the read-only flag and IDs, fills the group lookups through ValueData, loads the grid
' and switches to browse mode before showing the form. EnableButtons(True) is browse mode and
' EnableButtons(False) is edit mode, so Save and Cancel are never enabled together with New.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore
Imports LanreTo

Partial Public Class F_WPV_Sortiment
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWPV As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean, ByVal pIdPlan As Integer, Optional ByVal pIdSort As Integer = 0) As Boolean
        bolReadOnly = pReadOnly
        IdPlan = pIdPlan
        IdSort = pIdSort
        C_Loc.LoadFormStrings(Me, True)

        Dim Act As New C_FormAction(Me)
        Act.InitCustomActionMenu()

        ' Size is two positions beyond the configured decimals, so ValueDecimal equals LAENGE_DEC;
        ' for example, 3 gives size 5 with 3 decimals.
        ucnLange.ValueSize = 2 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLange.ValueDecimal = ucnLange.ValueSize - 2

        ValueData()
        RefreshGrid(IdSort)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcSort})
        ' With no entry preselected (IdSort 0), the form starts directly in new-entry mode before
        ' ShowDialog blocks.
        If IdSort = 0 Then bbiNeu.PerformClick()
        Me.ShowDialog()

        Return bolChange
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControls)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete also need a focused row, because a handle below zero means no row is
        ' focused.
        bbiBearbeiten.Enabled = (Not bolReadOnly) And pValue And (gvSort.FocusedRowHandle >= 0)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiLoschen.Enabled = Not bolReadOnly And pValue And (gvSort.FocusedRowHandle >= 0)
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        If pValue Then gvSort.Focus()
    End Sub

    Private Sub ValueData()
        ' Each lookup receives the ID plus short and long text, sorted by LDNR.
        C_Comm.uchSQL(uchHaGr, " SELECT TSM_HAG_WPV.ID, TSM_HAG_WPV.KURZ AS HAG_KURZ, TSM_HAG_WPV.LANG AS HAG_LANG FROM TSM_HAG_WPV " & _
                               " ORDER BY TSM_HAG_WPV.LDNR  ")
        C_Comm.uchSQL(uchHsGr, " SELECT TSM_HSG_WPV.ID, TSM_HSG_WPV.KURZ AS HSG_KURZ, TSM_HSG_WPV.LANG AS HSG_LANG FROM TSM_HSG_WPV " & _
                                   " ORDER BY TSM_HSG_WPV.LDNR  ")

        C_Comm.uchSQL(uchGklGr, " SELECT TSM_GKLG_WPV.ID, TSM_GKLG_WPV.KURZ , TSM_GKLG_WPV.LANG " & _
                                " FROM TSM_GKLG_WPV " & _
                                " ORDER BY TSM_GKLG_WPV.LDNR  ")
    End Sub

End Class
