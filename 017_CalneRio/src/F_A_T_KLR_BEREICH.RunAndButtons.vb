' Run prepares the form and then shows it modally: it stores the read-only flag, loads the form
' strings and the action menu, fills the table selector, refreshes the grid, switches to browse
' mode and calls LoadFormDX for the grid. EnableButtons switches between browse mode (Value True)
' and edit mode (Value False), gating the ribbon buttons on bolReadOnly, the focused grid row and
' the chosen table.
Partial Public Class F_A_T_KLR_BEREICH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcBereichDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        gvMem = New JalviVia.C_GridView_Menu(gvBereich)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim pFMA As New C_FormAction(Me)
        pFMA.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcBereich})

        Me.ShowDialog()
        ' The result depends only on the flag passed in, not on anything done in the dialog.
        Return Not bolReadOnly
    End Function

    Private Sub EnableButtons(Optional Value As Boolean = True)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Value, gcKLRTabelle)
        ' New needs a selected table, so an empty ValueID disables it.
        bbiNeu.Enabled = Not bolReadOnly And Value And uchKLRTable.ValueID <> ""
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvBereich.FocusedRowHandle >= 0 And Not IsNothing(gvBereich.GetFocusedRowCellValue("ID"))
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvBereich.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        gvMem.SetValue(Value)

        If Value Then
            gvBereich.Focus()
        End If

    End Sub

    Private Sub ValueData()
        LanviVo.C_Comm.uchSQL(uchKLRTable, "SELECT ID,KURZ,LANG FROM T_KLR_TABELLE WHERE UNZULASSIG = 0 ORDER BY LDNR")
    End Sub

End Class
