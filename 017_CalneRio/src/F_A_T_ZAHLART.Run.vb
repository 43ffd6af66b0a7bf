' Shows a grid dialog whose buttons switch between a browse state and an edit state. Run stores
' the read-only flag first, because EnableButtons reads it, then builds the grid menu, form
' strings and actions, fills the grid, restores the saved layout and blocks in ShowDialog.
Partial Public Class F_A_T_ZAHLART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents badcZahlart As DevExpress.XtraBars.BarAndDockingController

    Public Function Run(pReadOnly As Boolean) As Boolean

        bolReadOnly = pReadOnly

        'Grid Menü
        gvMem = New JalviVia.C_GridView_Menu(gvZahlart)

        'Menüs und Strings anpassen
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        'Berechtigungen
        Dim xFormAction As New C_FormAction(Me)
        xFormAction.InitCustomActionMenu()

        'Grid
        RefreshGrid(0)

        EnableButtons(True)

        'Position und Größe merken
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcZahlart})

        'Anzeigen
        Me.ShowDialog()

        ' Evaluated after ShowDialog returns, so the result is True exactly when the form opened
        ' writable.
        Run = Not bolReadOnly
    End Function

    ''' <summary>
    ''' Buttons Sichtbarkeit regeln
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        'Sichtbarkeit regeln
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Editing and deleting also need a focused data row; a handle below zero, as with an empty
        ' grid, keeps them off even when writable.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvZahlart.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvZahlart.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        'GridView Menü anpassen
        gvMem.SetValue(pValue)

        If pValue Then gvZahlart.Focus()

    End Sub

End Class
