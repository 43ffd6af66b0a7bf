' Prepares and shows the month dialog. Run stores the read-only flag, creates the grid menu
' helper, loads strings and actions, fills the grid, switches to browse mode and restores the
' layout before ShowDialog. EnableButtons switches between browse and edit mode.
Imports DevExpress.XtraBars
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_A_T_MONAT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMonatDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub Run(pReadOnly As Boolean)
        bolReadOnly = pReadOnly

        ' This must come before EnableButtons, which calls gvMem.
        gvMem = New C_GridView_Menu(gvMonat)

        C_Loc.LoadFormStrings(Me, True)

        Dim FormAction As New C_FormAction(Me)
        FormAction.InitCustomActionMenu()

        Call RefreshGrid(0)

        EnableButtons(True)

        C_Position.LoadFormDX(Me, {gcMonat})

        ShowDialog()
    End Sub


    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The group box is enabled only while editing, that is, when pValue is False.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = ((Not bolReadOnly) And (pValue))
        ' Editing and deleting need write access, browse mode and a focused row with a non-null
        ' ID.
        bbiBearbeiten.Enabled = ((Not bolReadOnly) And (pValue) And (gvMonat.FocusedRowHandle >= 0) And (Not IsDBNull(gvMonat.GetRowCellValue(gvMonat.FocusedRowHandle, "ID"))))
        bbiSpeichern.Enabled = (Not pValue)
        bbiAbbrechen.Enabled = (Not pValue)
        bbiLoschen.Enabled = ((Not bolReadOnly) And (pValue) And (gvMonat.FocusedRowHandle >= 0) And (Not IsDBNull(gvMonat.GetRowCellValue(gvMonat.FocusedRowHandle, "ID"))))
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

    End Sub

End Class
