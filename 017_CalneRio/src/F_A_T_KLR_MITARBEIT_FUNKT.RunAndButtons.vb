' Prepares the form, shows it as a modal dialog and switches its ribbon buttons between browse and
' edit mode. Run stores the read-only flag, loads localized strings and the cost-carrier lookup,
' fills the grid, enters browse mode and restores the saved grid layout before ShowDialog blocks.
Imports MidetorNGgen
Imports LanreTo
Imports LanviVo
Imports CalbeTra


Partial Public Class F_A_T_KLR_MITARBEIT_FUNKT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMitarbeitFunktDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        Dim blnRet As Boolean

        ' EnableButtons reads this flag to keep new, edit and delete disabled in read-only mode,
        ' so it must be set first.
        bolReadOnly = pReadOnly
        ' EnableButtons calls SetValue on gvMem, so gvMem must be created before it.
        gvMem = New JalviVia.C_GridView_Menu(gvMitarbeitFunkt)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim FormAction As New C_FormAction(Me)
        FormAction.InitCustomActionMenu()

        Call ValueData()

        Call RefreshGrid(0)
        Call EnableButtons(True)

        Call LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMitarbeitFunkt})
        Me.ShowDialog()
        ' The result uses bolReadOnly as it stands after the dialog closes.
        blnRet = Not bolReadOnly

        Return blnRet
    End Function

    Private Sub ValueData()
        ' CInt("0" & ID_ACL) turns an empty ID into 0 and "12" into 12.
        LanviVo.C_Comm.uchSQL(uchKostentraeger, "Select T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER, " &
                                "T_KLR_KOSTENTRAEGER.LANG " &
                                "FROM T_KLR_KOSTENTRAEGER " &
                                "WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 And " &
                                "(T_KLR_KOSTENTRAEGER.ID_ACL Is NULL Or " & Mid(C_Selection.ACL("T_KLR_KOSTENTRAEGER", CInt("0" & LanviVo.C_SharedData.ID_ACL)), 6) & ") " &
                                "ORDER BY T_KLR_KOSTENTRAEGER.LDNR")

    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)
        ' Value True is browse mode, which locks the edit group box; False unlocks it and leaves
        ' only save and cancel enabled.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And Value
        ' A FocusedRowHandle below zero means no data row is focused.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvMitarbeitFunkt.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvMitarbeitFunkt.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        gvMem.SetValue(Value)

        If Value Then
            gvMitarbeitFunkt.Focus()
        End If
    End Sub
End Class
