' Prepares the measures grid form and shows it modally, then reports whether it was opened
' writable. Run stores the read-only flag, builds the grid menu, fills the grid and puts the
' buttons in browse mode before ShowDialog. EnableButtons switches between browse mode (True) and
' edit mode (False).
Imports JalviVia
Imports LanviVo
Imports ObraBex
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports MidetorLocCore.C_Loc
Imports MidetorNGgen
Imports JaldeRio
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_OBRINO_MASSNAHMEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        ' Run
        isReadOnly = pReadOnly

        ' Must be created before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)

        LoadFormStrings(Me, True)
        Dim cAct As C_FormAction = New C_FormAction(Me)
        cAct.InitCustomActionMenu()

        RefreshGrid(0)
        EnableButtons(True)

        ' *** MidetorNet : Operation 24-08
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})

        ShowDialog()
        ' Returns the inverse of the current read-only flag, not whether anything was saved.
        Return Not isReadOnly
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Schalten der Buttons

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not isReadOnly And pValue
        ' Editing and deleting also need a focused row; a negative handle means none is focused.
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        ' Save and cancel are active only in edit mode, when pValue is False.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue Then
            gvData.Focus()
        End If
    End Sub


End Class
