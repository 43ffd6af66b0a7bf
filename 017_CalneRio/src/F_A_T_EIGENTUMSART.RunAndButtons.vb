' Runs a modal editor for a grid of records: Run stores the read-only flag, sets up the grid menu
' and form actions, fills the grid, switches to browse mode and then shows the dialog.
' EnableButtons moves between browse mode (pValue True) and edit mode (pValue False).
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_A_T_EIGENTUMSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcT_EigentumDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    '=========================================================================
    ' Menues
    '=========================================================================

    '=========================================================================
    ' Form Initialisierung
    '=========================================================================
    Public Function Run(ByVal _bolReadOnly As Boolean) As Boolean

        isReadOnly = _bolReadOnly

        gvMem = New C_GridView_Menu(gvEigentumsart)

        C_Loc.LoadFormStrings(Me, True)

        Dim actions As New C_FormAction(Me)
        actions.InitCustomActionMenu()

        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcEigentumsart})

        ShowDialog()

        ' Returns the negation of isReadOnly as it stands after the dialog closes; it does not say
        ' whether anything was saved.
        Run = Not isReadOnly

    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' The detail group is enabled only in edit mode, the inverse of the list buttons.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcEigentum)

        bbiNeu.Enabled = (Not isReadOnly) And pValue
        ' Edit and delete also need a focused row; a negative handle means no data row is focused.
        bbiBearbeiten.Enabled = (Not isReadOnly) And pValue And (gvEigentumsart.FocusedRowHandle >= 0)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = (Not isReadOnly) And pValue And (gvEigentumsart.FocusedRowHandle >= 0)

        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If (pValue) Then
            gvEigentumsart.Focus()
        End If

    End Sub


End Class
